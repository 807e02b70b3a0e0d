' Runs the calculator's multi-step equation, finance and statistics modes from the ENTER button:
' the field equation picks the calculation and quad records which input the next press supplies.
' Most presses store Display.Text in a form-level field, put the next prompt in Display and
' advance quad. A mode's last step computes the result, writes lines into tapelist at index rw and
' calls writeout and scrolopen, then sets quad back to an earlier step so the calculation can be
' repeated. The inputs live in fields shared across clicks, so the steps must arrive in quad
' order, and in this code rw is only ever incremented. Computed numbers go through processnumber
' and are read back from stump, with Decimalplaces.Text set to 2 around dollar amounts and
' returned to 6 afterwards.
Option Strict Off
Option Explicit On

Imports System.Math
Partial Public Class Calculator
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Every ENTER click lands here: the display is checked first, then equation and quad decide
    ''' what the press means. Branches that reject an input, such as a zero slope, a zero rate or an
    ''' out-of-range target, leave quad on the same step and restore that step's prompt, so the next
    ''' press retries it. Most paths also set operationexecute to 1 and decimalcount to 0 before
    ''' leaving.
    ''' </summary>
    Private Sub ENTER_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ENTER.Click
        Dim X1x, x2x As String
        Dim c, z As Double
        Dim s As Integer
        ' prin2 and intt2 are locals, so the amortization running totals restart at zero on each
        ' press; X1x and x2x hold the formatted quadratic roots, c and z serve the three-real-root
        ' cubic case, and s holds the annuity search direction.
        Dim prin2, intt2 As Double

        fixdecimal_Click()
        ' The Bessel mode leaves "input n (0)" on the display as its default order; this test lets
        ' ENTER on that untouched prompt skip the qualify check, and the Bessel "n" step below
        ' turns that exact text into n = 0.
        If Display.Text = "input n (0)" Then
            GoTo out
        End If
        response = 0
        ' A zero result from qualify ends the press with "Re-enter." and quad untouched, so the
        ' same step is asked for again.
        response = qualify(Display.Text)
        If response = 0 Then Display.Text = "Re-enter.": operationexecute = 1 : decimalcount = 0 : Exit Sub
out:
        ' check100 runs on both paths, including the one that skipped qualify; a goeror of 2
        ' afterwards ends the press before any field is written.
        check100()
        If goeror = 2 Then
            operationexecute = 1
            decimalcount = 0
            Exit Sub
        End If
        okay = 1

        ' The outer Select picks the calculation and the inner Select on quad picks the input
        ' step. Step names such as "P", "n" and "interst" are reused by several modes, so quad has
        ' to hold a step name of the current mode for a press to land in the right case; a quad
        ' with no matching case does nothing here.
        Select Case equation
            ' Straight-line mode asks for slope, then intercept, then asks for X again and again,
            ' giving Y = m·X + b for each X without asking for m and b again.
            Case "line"
                Select Case quad
                    Case "m"
                        qda = Display.Text
                        ' A zero slope is refused and asked for again. CDbl raises an error on
                        ' text it cannot convert, whereas the Val used in most other modes returns
                        ' 0.
                        If CDbl(qda) = 0 Then
                            Display.Text = "Input slope"
                            operationexecute = 1
                            decimalcount = 0
                            Exit Sub
                        End If
                        Display.Text = "Intercept"
                        quad = "b"
                        operationexecute = 1
                        decimalcount = 0
                    Case "b"
                        qdb = Display.Text
                        Display.Text = "input X"
                        quad = "X"
                        operationexecute = 1
                        decimalcount = 0
                        ' The slope and intercept go onto the tape once, when the intercept
                        ' arrives. Each tape line is placed at tapelist(rw), passed to writeout,
                        ' and rw is advanced so the next line does not overwrite it.
                        tapelist(rw) = "slope= " & qda & "  Y-int.= " & qdb
                        writeout()
                        rw = rw + 1
                        scrolopen()
                    Case "X"
                        qdc = Display.Text
                        strqdc = Display.Text
                        operationexecute = 1
                        decimalcount = 0
                        ' Example: slope 2, intercept 1 and X = 3 give X1 = 2·3 + 1 = 7. X1 is a
                        ' field that the quadratic, cubic and integration modes also assign, so it
                        ' only holds this result until another mode runs.
                        X1 = qda * qdc + qdb
                        ' processnumber receives the Str of the result and the formatted text is
                        ' taken from stump on the next line; most computed results in this file
                        ' are produced by this processnumber-then-stump pair.
                        processnumber(Str(X1))
                        tapelist(rw) = "X= " & qdc & ":  Y= " & stump
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        Display.Text = "input X"
                        quad = "X"
                End Select
            ' Plane mode evaluates Y = b + m1·X1 + m2·X2: two nonzero slopes and an intercept are
            ' entered once, then X1/X2 pairs are asked for repeatedly.
            Case "plane"
                Select Case quad
                    Case "m"
                        qda = Display.Text
                        If Val(qda) = 0 Then
                            Display.Text = "Input slope 1"
                            operationexecute = 1
                            decimalcount = 0
                            Exit Sub
                        End If
                        Display.Text = "Input slope 2"
                        quad = "m2"
                        operationexecute = 1
                        decimalcount = 0
                    Case "m2"
                        qdb = Display.Text
                        If Val(qdb) = 0 Then
                            Display.Text = "Input slope 2"
                            operationexecute = 1
                            decimalcount = 0
                            Exit Sub
                        End If
                        Display.Text = "Intercept"
                        quad = "b"
                        operationexecute = 1
                        decimalcount = 0
                    Case "b"
                        qdc = Display.Text
                        Display.Text = "input X1"
                        quad = "X1"
                        operationexecute = 1
                        decimalcount = 0
                        tapelist(rw) = "m1= " & qda & "  m2= " & qdb
                        rw = rw + 1
                        tapelist(rw) = " Y-int.= " & qdc
                        rw = rw + 1
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                    Case "X1"
                        qdd = Display.Text
                        Display.Text = "input X2"
                        quad = "X2"
                        operationexecute = 1
                        decimalcount = 0
                    ' After this press computes Y, quad returns to "X1", so the "input X2" prompt
                    ' set at the top of the case is replaced before the press ends; m1, m2 and b
                    ' stay in qda, qdb and qdc for the next pair.
                    Case "X2"
                        qde = Display.Text
                        Display.Text = "input X2"
                        quad = "X2"
                        operationexecute = 1
                        decimalcount = 0
                        ' Example: b = 1, m1 = 2, m2 = 3, X1 = 4 and X2 = 5 give Y = 1 + 8 + 15 =
                        ' 24.
                        Y = qdc + qda * qdd + qdb * qde
                        processnumber(Str(Y))
                        tapelist(rw) = "X1= " & qdd & "  X2= " & qde
                        rw = rw + 1
                        tapelist(rw) = "Y value = " & stump
                        rw = rw + 1
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        Display.Text = "input X1"
                        quad = "X1"
                End Select
            ' Quadratic mode reads a, b and c, solves a·x² + b·x + c = 0 on the c press and then
            ' returns to asking for a.
            Case "quadratic"
                Select Case quad
                    Case "a"
                        qda = Display.Text
                        ' An a of zero is refused because both roots divide by 2a; Val turns text
                        ' it cannot read into 0, so such text is re-prompted the same way.
                        If Val(qda) = 0 Then
                            Display.Text = "input a"
                            operationexecute = 1
                            decimalcount = 0
                            Exit Sub
                        End If
                        Display.Text = "input b"
                        quad = "b"
                        operationexecute = 1
                        decimalcount = 0
                    Case "b"
                        qdb = Display.Text
                        Display.Text = "input c"
                        quad = "c"
                        operationexecute = 1
                        decimalcount = 0
                    Case "c"
                        qdc = Display.Text
                        quad = "solve"
                        operationexecute = 1
                        decimalcount = 0
                        tapelist(rw) = " a= " & qda & "  b= " & qdb & "  c= " & qdc
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        ' mantissa holds the discriminant b² − 4ac. Example: a = 1, b = −3, c = 2
                        ' gives 9 − 8 = 1, so X1 = (3 + 1)/2 = 2 and X2 = (3 − 1)/2 = 1.
                        mantissa = CDbl(qdb) ^ 2 - 4 * qda * qdc
                        ' A negative discriminant has no real roots, so only the message is logged
                        ' and the mode restarts at a without computing X1 or X2.
                        If mantissa < 0 Then
                            tapelist(rw) = "imaginery result."
                            rw = rw + 1
                            tapelist(rw) = ""
                            writeout()
                            rw = rw + 1
                            scrolopen()
                            Display.Text = "input a"
                            quad = "a"
                            Exit Sub
                        End If
                        X1 = 0
                        X2 = 0
                        ' Roots use Val of the stored text; with qda zero both roots would be left
                        ' at 0 instead of being divided.
                        If qda <> 0 Then
                            X1 = (-1 * Val(qdb) + mantissa ^ 0.5#) / (2 * Val(qda))
                            X2 = (-1 * Val(qdb) - mantissa ^ 0.5#) / (2 * Val(qda))
                        End If
                        processnumber(Str(X1))
                        X1x = stump
                        processnumber(Str(X2))
                        x2x = stump
                        tapelist(rw) = " X1= " & X1x
                        rw = rw + 1
                        tapelist(rw) = " X2= " & x2x
                        rw = rw + 1
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        ' Each root is substituted back into a·x² + b·x + c and the residual is
                        ' logged, so the tape shows how closely the root satisfies the equation;
                        ' for the example roots 2 and 1 both residuals are 0.
                        checkX = qda * X1 ^ 2 + qdb * X1 + qdc
                        processnumber(Str(checkX))
                        tapelist(rw) = "checkX1= " & stump
                        rw = rw + 1
                        checkX = 0
                        checkX = qda * X2 ^ 2 + qdb * X2 + qdc
                        processnumber(Str(checkX))
                        tapelist(rw) = "checkX2= " & stump
                        rw = rw + 1
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        Display.Text = "input a"
                        quad = "a"
                End Select
            ' Cubic mode reads a, b, c and d for a·x³ + b·x² + c·x + d = 0 and solves on the d
            ' press with Cardano's method, branching on the sign of the discriminant.
            Case "cubic"
                Select Case quad
                    Case "a"
                        qda = Display.Text
                        If CDbl(qda) = 0 Then
                            Display.Text = "input a"
                            operationexecute = 1
                            decimalcount = 0
                            Exit Sub
                        End If
                        Display.Text = "input b"
                        quad = "b"
                        operationexecute = 1
                        decimalcount = 0
                    Case "b"
                        qdb = Display.Text
                        Display.Text = "input c"
                        quad = "c"
                        operationexecute = 1
                        decimalcount = 0
                    Case "c"
                        qdc = Display.Text
                        Display.Text = "input d"
                        quad = "d"
                        operationexecute = 1
                        decimalcount = 0
                    Case "d"
                        qdd = Display.Text
                        quad = "solve"
                        operationexecute = 1
                        decimalcount = 0
                        tapelist(rw) = " a= " & qda & "  b= " & qdb & "  c= " & qdc & "  d= " & qdd
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        ' Dividing by a makes the cubic monic, x³ + p·x² + q·x + r; the a step has
                        ' already refused a zero a.
                        p = Val(qdb) / Val(qda)
                        q = Val(qdc) / Val(qda)
                        r = Val(qdd) / Val(qda)
                        ' Substituting x = t − p/3 removes the square term and leaves t³ + a·t + b
                        ' = 0, and a and b are overwritten here by those new coefficients. Every
                        ' root computed below has p/3 subtracted to undo the shift.
                        a = (3 * q - (p ^ 2)) / 3
                        b = (2 * (p ^ 3) - 9 * p * q + 27 * r) / 27
                        ' mantissa = b²/4 + a³/27 chooses the branch: positive gives one real
                        ' root, zero a repeated root, negative three distinct real roots. It keeps
                        ' its value after the Select and later decides how many residuals are
                        ' logged.
                        mantissa = (b ^ 2) / 4 + (a ^ 3) / 27
                        Select Case mantissa
                            ' Example: x³ − 8 = 0 gives p = q = 0, r = −8, shifted a = 0, b = −8
                            ' and mantissa = 16; cubeA = 4 + 4 = 8 gives 2 and cubeB = 4 − 4 = 0
                            ' gives 0, so X1 = 2 and the other two roots are reported as
                            ' imaginary.
                            Case Is > 0
                                rootmantissa = mantissa ^ 0.5#
                                cubeA = -1 * b / 2 + rootmantissa
                                ' A Double raised to 1/3 gives NaN for a negative base, so the
                                ' cube root of a negative number is taken as −(|v|^(1/3)) instead.
                                If cubeA < 0 Then
                                    cubeA = -1 * Abs(cubeA) ^ (1 / 3)
                                Else
                                    cubeA = cubeA ^ (1 / 3)
                                End If
                                cubeB = -1 * b / 2 - rootmantissa
                                If cubeB < 0 Then
                                    cubeB = -1 * Abs(cubeB) ^ (1 / 3)
                                Else
                                    cubeB = cubeB ^ (1 / 3)
                                End If
                                X1 = cubeA + cubeB
                                X1 = X1 - p / 3
                                processnumber(Str(X1))
                                XX1 = stump
                                XX2 = "imaginary root."
                                XX3 = "imaginary root."
                            ' Example: x³ − 3x + 2 gives p = 0, shifted a = −3, b = 2 and mantissa
                            ' = 1 − 1 = 0; cubeA = cubeB = −1, so X1 = −2 and X2 = X3 = 1. Only an
                            ' exactly zero mantissa reaches this case.
                            Case 0
                                cubeA = -1 * b / 2
                                If cubeA < 0 Then
                                    cubeA = -1 * Abs(cubeA) ^ (1 / 3)
                                Else
                                    cubeA = cubeA ^ (1 / 3)
                                End If
                                cubeB = -1 * b / 2
                                If cubeB < 0 Then
                                    cubeB = -1 * Abs(cubeB) ^ (1 / 3)
                                Else
                                    cubeB = cubeB ^ (1 / 3)
                                End If
                                X1 = cubeA + cubeB
                                X1 = X1 - p / 3
                                X2 = -(cubeA + cubeB) / 2
                                X2 = X2 - p / 3
                                X3 = -(cubeA + cubeB) / 2
                                X3 = X3 - p / 3
                                processnumber(Str(X1))
                                XX1 = stump
                                processnumber(Str(X2))
                                XX2 = stump
                                processnumber(Str(X3))
                                XX3 = stump
                            ' Three real roots come from the trigonometric form t =
                            ' 2√(−a/3)·cos(z/3 + k·120°) for k = 0, 1, 2. A negative mantissa
                            ' forces a < 0, so both square roots are real and |c| < 1, which keeps
                            ' Acos defined.
                            Case Is < 0
                                ' Example: x³ − 6x² + 11x − 6 gives p = −6, shifted a = −1, b = 0,
                                ' so c = 0 and z = π/2; the three terms are 1, −1 and 0, and
                                ' adding 2 for the shift gives roots 3, 1 and 2.
                                c = (-b / 2) / ((-(a ^ 3) / 27) ^ 0.5#)
                                z = Acos(c)
                                X1 = (2 * ((-a / 3) ^ 0.5#) * Cos(z / 3))
                                X1 = X1 - p / 3
                                X2 = 2 * ((-a / 3) ^ 0.5#) * Cos(z / 3 + 120 * PI / 180)
                                X2 = X2 - p / 3
                                X3 = 2 * ((-a / 3) ^ 0.5#) * Cos(z / 3 + 240 * PI / 180)
                                X3 = X3 - p / 3
                                processnumber(Str(X1))
                                XX1 = stump
                                processnumber(Str(X2))
                                XX2 = stump
                                processnumber(Str(X3))
                                XX3 = stump
                        End Select
                        ' XX1 to XX3 hold either the formatted roots or the "imaginary root." text
                        ' set by the branch above.
                        tapelist(rw) = " X1= " & XX1
                        rw = rw + 1
                        tapelist(rw) = " X2= " & XX2
                        rw = rw + 1
                        tapelist(rw) = " X3= " & XX3
                        rw = rw + 1
                        tapelist(rw) = ""
                        writeout()
                        scrolopen()
                        rw = rw + 1
                        checkX = 0
                        ' When mantissa > 0 only X1 is real, so only its residual a·x³ + b·x² +
                        ' c·x + d is logged; otherwise all three are checked. qda to qdd are still
                        ' the original coefficients, untouched by the p, q, r shift.
                        If mantissa > 0 Then
                            checkX = qda * X1 ^ 3 + qdb * X1 ^ 2 + qdc * X1 + qdd
                            processnumber(Str(checkX))
                            tapelist(rw) = "checkX1= " & stump
                            rw = rw + 1
                            tapelist(rw) = ""
                            writeout()
                            rw = rw + 1
                            scrolopen()
                        Else
                            checkX = qda * X1 ^ 3 + qdb * X1 ^ 2 + qdc * X1 + qdd
                            processnumber(Str(checkX))
                            tapelist(rw) = "checkX1= " & stump
                            rw = rw + 1
                            checkX = 0
                            checkX = qda * X2 ^ 3 + qdb * X2 ^ 2 + qdc * X2 + qdd
                            processnumber(Str(checkX))
                            tapelist(rw) = "checkX2= " & stump
                            rw = rw + 1
                            checkX = 0
                            checkX = qda * X3 ^ 3 + qdb * X3 ^ 2 + qdc * X3 + qdd
                            processnumber(Str(checkX))
                            tapelist(rw) = "checkX3= " & stump
                            rw = rw + 1
                            tapelist(rw) = ""
                            writeout()
                            rw = rw + 1
                            scrolopen()
                        End If
                        Display.Text = "input a"
                        quad = "a"
                End Select
            ' Bessel mode reads an integer order n and an argument x, then sums J_n(x) = Σ
            ' (−1)^k·(x/2)^(n+2k)/(k!·(n+k)!) until the partial sum stops changing.
            Case "bessel"
                Select Case quad
                    Case "n"
                        If Display.Text = "input n (0)" Then
                            n = 0
                        Else
                            ' Int rounds down, so 2.7 becomes 2 and −2.7 becomes −3.
                            n = Int(Display.Text)
                        End If
                        Display.Text = "input x"
                        quad = "x"
                        operationexecute = 1
                        decimalcount = 0
                    Case "x"
                        x = Display.Text
                        tapelist(rw) = " n= " & CStr(n) & "  x= " & CStr(x)

                        writeout()
                        rw = rw + 1
                        scrolopen()
                        ' k starts at −1 because the loop increments it before use, so the first
                        ' term has k = 0; JJJ starts at 10 against JJ = 0 only so that the While
                        ' test is true on entry.
                        k = -1
                        JJ = 0
                        JJJ = 10
                        kfactoral = 1
                        ' nkfactoral starts at (n-1)!, so the first pass gives n! and pass k (n+k)!.
                        nkfactoral = 1
                        For j = 1 To n - 1
                            nkfactoral = nkfactoral * j
                        Next j
                        ' JJJ keeps the previous partial sum, so the loop ends once adding a term
                        ' leaves JJ unchanged in Double arithmetic.
                        Do While JJJ <> JJ
                            ' If 6000 terms have not settled the sum, the press logs " overflow."
                            ' and goes back to the n prompt without reporting a value.
                            If k = 6000 Then
                                tapelist(rw) = " overflow."
                                rw = rw + 1
                                tapelist(rw) = ""
                                writeout()
                                rw = rw + 1
                                scrolopen()
                                Display.Text = "input n (0)"
                                quad = "n"
                                operationexecute = 1
                                decimalcount = 0
                                Exit Sub
                            End If
                            JJJ = JJ
                            k = k + 1
                            kfactoral = kfactoral * k
                            ' Multiplying by k = 0 would make kfactoral zero on the first pass,
                            ' and resetting it to 1 gives 0! = 1. The same reset on nkfactoral
                            ' covers n = 0, where the product before the loop is empty and the
                            ' first pass multiplies it by n + k = 0.
                            If kfactoral = 0 Then
                                kfactoral = 1
                            End If
                            nkfactoral = nkfactoral * (n + k)
                            If nkfactoral = 0 Then
                                nkfactoral = 1
                            End If
                            factrl = kfactoral * nkfactoral
                            ' Example: n = 0 and x = 1 add the terms 1, −0.25, +0.015625 and
                            ' −0.000434, and the sum approaches 0.7652.
                            JJ = JJ + ((-1) ^ k) * (((x / 2) ^ (n + (2 * k))) / (factrl))
                        Loop
                        processnumber(Str(JJ))
                        XX1 = stump
                        tapelist(rw) = " J= " & stump
                        rw = rw + 1
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        Display.Text = "input n (0)"
                        quad = "n"
                        operationexecute = 1
                        decimalcount = 0
                End Select
            ' Mortgage mode takes the principal, the annual rate in percent and the years, then
            ' reports the level monthly payment and the total interest.
            Case "mortgage"
                Select Case quad
                    Case "P"
                        principal = CDbl(Display.Text)
                        Display.Text = "an. int. rate"
                        quad = "interst"
                        operationexecute = 1
                        decimalcount = 0
                    Case "interst"
                        interst = Display.Text
                        ' A zero rate is refused because the payment factor below divides by the
                        ' rate.
                        If interst = 0 Then
                            Display.Text = "an. int. rate"
                            operationexecute = 1
                            decimalcount = 0
                            Exit Sub
                        End If
                        interst = interst / 100
                        Display.Text = "years"
                        quad = "n"
                        operationexecute = 1
                        decimalcount = 0
                    Case "n"
                        nyears = Display.Text
                        operationexecute = 1
                        decimalcount = 0
                        ' Both values are turned into monthly figures here, so after this press
                        ' interst is the monthly rate and nyears the month count; the tape lines
                        ' below multiply back by 12 to show the annual inputs.
                        interst = interst / 12
                        nyears = nyears * 12
                        ' P0 is the present-value factor (1 − (1 + i)^−N)/i. Example: 100000 at 6%
                        ' for 30 years gives i = 0.005, N = 360, P0 ≈ 166.79 and a payment of
                        ' about 599.55, with total interest of 360·599.55 − 100000 ≈ 115838.
                        P0 = (1 - (1 / (1 + interst) ^ nyears)) / interst
                        rent = principal / P0
                        Display.Text = Str(rent)
                        tapelist(rw) = "loan = " & CStr(principal)
                        rw = rw + 1
                        tapelist(rw) = "int. rate = " & CStr(interst * 12 * 100) & "%"
                        rw = rw + 1
                        tapelist(rw) = "# of years = " & CStr(nyears / 12)
                        rw = rw + 1
                        tapelist(rw) = "----------"
                        rw = rw + 1
                        ' Decimalplaces.Text is set to 2 only around the dollar amounts and put
                        ' back to 6 afterwards; a new money line belongs between the two
                        ' assignments.
                        Decimalplaces.Text = "2"
                        processnumber(Str(rent))
                        tapelist(rw) = "Monthly Bill:  $ " & stump
                        rw = rw + 1
                        ' Total interest is all monthly payments, nyears·rent, minus the
                        ' principal.
                        processnumber(Str(nyears * rent - principal))
                        tapelist(rw) = "interest: $" & stump
                        rw = rw + 1
                        Decimalplaces.Text = "6"
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        Display.Text = "inpt principal"
                        quad = "P"
                End Select
            ' Amortize mode takes the same three inputs as mortgage and logs the payment, then
            ' keeps asking for a payment number and prints the schedule rows around it.
            Case "amortize"
                Select Case quad
                    Case "P"
                        principal = CDbl(Display.Text)
                        Display.Text = "an. int. rate"
                        quad = "interst"
                        operationexecute = 1
                        decimalcount = 0
                    Case "interst"
                        interst = Display.Text
                        If interst = 0 Then
                            Display.Text = "an. int. rate"
                            operationexecute = 1
                            decimalcount = 0
                            Exit Sub
                        End If
                        interst = interst / 100
                        Display.Text = "years"
                        quad = "n"
                        operationexecute = 1
                        decimalcount = 0
                    ' Unlike mortgage, the loan details are logged before the monthly conversion,
                    ' so interst·100 and nyears still show annual values; after this press interst
                    ' is the monthly rate and nyears the month count that the "pn" step relies on.
                    Case "n"
                        nyears = Display.Text
                        Display.Text = "payment #"
                        quad = "pn"
                        operationexecute = 1
                        decimalcount = 0
                        tapelist(rw) = "loan =  $" & CStr(principal)
                        rw = rw + 1
                        tapelist(rw) = "int. rate = " & CStr(interst * 100) & "%"
                        rw = rw + 1
                        tapelist(rw) = "years = " & CStr(nyears)
                        rw = rw + 1
                        interst = interst / 12
                        nyears = nyears * 12
                        P0 = (1 - (1 / (1 + interst) ^ nyears)) / interst
                        rent = principal / P0
                        Decimalplaces.Text = "2"
                        processnumber(Str(rent))
                        Decimalplaces.Text = "6"
                        tapelist(rw) = "----------"
                        rw = rw + 1
                        tapelist(rw) = "monthly bill = $" & stump
                        rw = rw + 1
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        stump = 0
                    Case "pn"
                        'loan has been calculated. see if enough years 
                        'have past that we can calculate the interest or
                        'if enough months have past that we can calculate
                        'the principle.  
                        pn = Int(Val(Display.Text))
                        'if they ask for more than 3 months less than the 
                        'loan's duration, give them three months less than 
                        'the total months.
                        If pn > nyears - 3 Then pn = nyears - 3
                        operationexecute = 1
                        decimalcount = 0
                        ' KK is the first row printed, three before pn and never below 1, and rows
                        ' KK through pn + 3 are printed, seven at most. Example: pn = 30 prints
                        ' rows 27 to 33, pn = 2 prints 1 to 5, and pn = 400 on a 360-month loan is
                        ' first cut to 357 and prints 354 to 360.
                        KK = 0
                        KK = pn - 3
                        If KK < 1 Then KK = 1
                        principal2 = principal
                        tapelist(rw) = "#    Principal     Interest"
                        rw = rw + 1
                        tapelist(rw) = "----------------------------"
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        totalinterest = 0
                        ' Every month of the loan is simulated even though only a few rows print,
                        ' because the balance at any month depends on all earlier months. Each
                        ' month's interest is the running balance times the monthly rate and the
                        ' principal part is the payment minus that interest. Example: 100000 at
                        ' 0.005 gives 500.00 of interest and 99.55 of principal in month 1.
                        For ii = 1 To nyears
                            Decimalplaces.Text = "2"
                            ' The interest and principal parts are the values read back from stump
                            ' while Decimalplaces is 2, and the balance is reduced by that
                            ' principal value rather than by the unformatted difference.
                            processnumber(Str(principal2 * interst))
                            intt = stump
                            totalinterest = totalinterest + CDbl(stump)
                            processnumber(Str(rent - intt))
                            prin = stump
                            ' prin2 and intt2 add up only months 1 through pn, giving principal
                            ' repaid and interest paid up to that payment, while totalinterest
                            ' covers the whole loan.
                            If ii <= pn Then
                                prin2 = prin2 + prin
                                intt2 = intt2 + intt
                            End If
                            If ii >= KK And ii <= pn + 3 Then
                                tapelist(rw) = ii & ".  $" & prin & "   $" & intt
                                writeout()
                                rw = rw + 1
                                scrolopen()
                            End If
                            principal2 = principal2 - prin
                        Next ii
                        'total values counter
                        tapelist(rw) = "     cumulative values"
                        rw = rw + 1
                        ' The three totals pass through processnumber once more before being
                        ' written, with Decimalplaces still at 2.
                        processnumber(Str(totalinterest))
                        totalinterest = stump
                        processnumber(Str(prin2))
                        prin2 = stump
                        processnumber(Str(intt2))
                        intt2 = stump
                        tapelist(rw) = pn & ". $" & prin2 & "   $" & intt2
                        rw = rw + 1
                        Decimalplaces.Text = "6"
                        ' The payment number is split into whole years and leftover months.
                        ' Example: pn = 30 gives trans = 2.5, so 2 years and 0.5·12 = 6 months.
                        trans = pn / 12
                        months = trans - Int(trans)
                        trans = Int(trans)
                        months = months * 12
                        processnumber(Str(trans))
                        trans = stump
                        processnumber(Str(months))
                        months = stump
                        tapelist(rw) = ""
                        rw = rw + 1
                        tapelist(rw) = "paymnt #" & pn & ": " & trans & " yrs. " & months & " mo."
                        rw = rw + 1
                        tapelist(rw) = "total interest:  $" & CStr(totalinterest)
                        rw = rw + 1
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        ' quad stays "pn", so later presses show other parts of the same schedule
                        ' without entering the loan again.
                        Display.Text = "payment #"
                        quad = "pn"
                        operationexecute = 1
                        decimalcount = 0
                        Decimalplaces.Text = "6"
                End Select
            ' Max-loan mode inverts the mortgage calculation: given the largest monthly payment,
            ' the rate and the years, the loan is payment·P0.
            Case "maxloan"
                Select Case quad
                    Case "P"
                        maxloan2 = Display.Text
                        Display.Text = "int. rate"
                        quad = "interst"
                        operationexecute = 1
                        decimalcount = 0
                    Case "interst"
                        interst = Display.Text
                        If interst = 0 Then
                            Display.Text = "int. rate"
                            operationexecute = 1
                            decimalcount = 0
                            Exit Sub
                        End If
                        interst = interst / 100
                        Display.Text = "years"
                        quad = "n"
                        operationexecute = 1
                        decimalcount = 0
                    Case "n"
                        nyears = Display.Text
                        operationexecute = 1
                        decimalcount = 0
                        interst = interst / 12
                        nyears = nyears * 12
                        ' Example: a 599.55 payment at 6% for 30 years gives P0 ≈ 166.79 and a
                        ' loan of about 100000; the interest line is all payments minus that loan.
                        P0 = (1 - (1 / (1 + interst) ^ nyears)) / interst
                        principal = maxloan2 * P0
                        tapelist(rw) = "max payment = $" & CStr(maxloan2)
                        rw = rw + 1
                        tapelist(rw) = "int. rate = " & CStr(interst * 12 * 100) & "%"
                        rw = rw + 1
                        tapelist(rw) = "# of years = " & CStr(nyears / 12)
                        rw = rw + 1
                        tapelist(rw) = "----------"
                        rw = rw + 1
                        Decimalplaces.Text = "2"
                        processnumber(Str(CDbl(principal)))
                        tapelist(rw) = "Max. Loan:  $ " & stump
                        rw = rw + 1
                        processnumber(Str(nyears * maxloan2 - principal))
                        tapelist(rw) = "interest: $" & stump
                        rw = rw + 1
                        Decimalplaces.Text = "6"
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        Display.Text = "max payment"
                        quad = "P"
                End Select
            ' Future-value mode compounds a single sum as p·(1 + i)^n, with i the per-period rate.
            ' Example: 1000 at 5% for 10 periods gives about 1628.89, of which 628.89 is interest.
            ' No zero-rate check is needed here because nothing divides by the rate.
            Case "futurevalue"
                Select Case quad
                    Case "P"
                        p = Display.Text
                        Display.Text = "int. rate"
                        quad = "interst"
                        operationexecute = 1
                        decimalcount = 0
                    Case "interst"
                        interst = Display.Text
                        interst = interst / 100
                        Display.Text = "time periods"
                        quad = "n"
                        operationexecute = 1
                        decimalcount = 0
                    Case "n"
                        nyears = Display.Text
                        operationexecute = 1
                        decimalcount = 0
                        tapelist(rw) = "principal = $ " & CStr(p)
                        rw = rw + 1
                        tapelist(rw) = "int. rate = " & CStr(interst * 100) & "%"
                        rw = rw + 1
                        tapelist(rw) = "time periods = " & CStr(nyears)
                        rw = rw + 1
                        tapelist(rw) = "----------"
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        maxloan2 = p * (1 + interst) ^ nyears
                        intgained = maxloan2 - p
                        Decimalplaces.Text = "2"
                        processnumber(Str(maxloan2))
                        tapelist(rw) = "Future Value:  $ " & stump
                        rw = rw + 1
                        processnumber(Str(intgained))
                        tapelist(rw) = "Interest:  $ " & stump
                        rw = rw + 1
                        Decimalplaces.Text = "6"
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        Display.Text = "Principal"
                        quad = "P"
                End Select
            ' Present-value mode discounts a target sum as target/(1 + i)^n. Example: 1628.89 at
            ' 5% over 10 periods gives about 1000.
            Case "presentvalue"
                Select Case quad
                    Case "P"
                        maxloan2 = Display.Text
                        Display.Text = "int. rate"
                        quad = "interst"
                        operationexecute = 1
                        decimalcount = 0
                    Case "interst"
                        interst = Display.Text
                        interst = interst / 100
                        Display.Text = "time periods"
                        quad = "n"
                        operationexecute = 1
                        decimalcount = 0
                    Case "n"
                        nyears = Display.Text
                        operationexecute = 1
                        decimalcount = 0
                        tapelist(rw) = "target amount = $ " & CStr(maxloan2)
                        rw = rw + 1
                        tapelist(rw) = "int. rate = " & CStr(interst * 100) & "%"
                        rw = rw + 1
                        tapelist(rw) = "time periods = " & CStr(nyears)
                        rw = rw + 1
                        tapelist(rw) = "----------"
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        principal = maxloan2 / (1 + interst) ^ nyears
                        intgained = maxloan2 - principal
                        Decimalplaces.Text = "2"
                        processnumber(Str(CDbl(principal)))
                        tapelist(rw) = "Pres. Value:  $ " & stump
                        rw = rw + 1
                        processnumber(Str(intgained))
                        tapelist(rw) = "Interest:  $ " & stump
                        rw = rw + 1
                        Decimalplaces.Text = "6"
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        Display.Text = "target $$$"
                        quad = "P"
                End Select
            ' Solves the per-period rate that grows p into the end balance in n periods,
            ' ((FV/p)^(1/n) − 1)·100. Example: 1000 growing to 2000 in 10 periods gives 2^0.1 ≈
            ' 1.07177, about 7.18%.
            Case "interestsinglevalue"
                Select Case quad
                    Case "P"
                        p = Display.Text
                        Display.Text = "end balance"
                        quad = "finalbalance"
                        operationexecute = 1
                        decimalcount = 0
                    Case "finalbalance"
                        FV = Display.Text
                        Display.Text = "time periods"
                        quad = "n"
                        operationexecute = 1
                        decimalcount = 0
                    Case "n"
                        nyears = Display.Text
                        operationexecute = 1
                        decimalcount = 0
                        tapelist(rw) = "principal = $" & CStr(p)
                        rw = rw + 1
                        tapelist(rw) = "final balance = $" & CStr(FV)
                        rw = rw + 1
                        tapelist(rw) = "time periods = " & CStr(nyears)
                        rw = rw + 1
                        tapelist(rw) = "----------"
                        rw = rw + 1
                        tablefactor = FV / p
                        interst = ((tablefactor) ^ (1 / nyears) - 1) * 100
                        processnumber(Str(interst))
                        tapelist(rw) = "Interest Rate:  " & stump & " %"
                        rw = rw + 1
                        Decimalplaces.Text = "2"
                        processnumber(Str(FV - p))
                        tapelist(rw) = "interest: $" & stump
                        rw = rw + 1
                        Decimalplaces.Text = "6"
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        Display.Text = "init. principal"
                        quad = "P"
                End Select
            ' Solves how many periods a single sum needs to grow from p to FV at a given rate, by
            ' a stepping search rather than a logarithm.
            Case "periodsinglevalue"
                Select Case quad
                    Case "P"
                        p = Display.Text
                        Display.Text = "end balance"
                        quad = "finalbalance"
                        operationexecute = 1
                        decimalcount = 0
                    Case "finalbalance"
                        FV = Display.Text
                        Display.Text = "int. rate"
                        ' In this mode the step named "n" reads the interest rate, not a period
                        ' count.
                        quad = "n"
                        operationexecute = 1
                        decimalcount = 0
                    Case "n"
                        interst = Display.Text
                        interst = interst / 100
                        operationexecute = 1
                        decimalcount = 0
                        tapelist(rw) = "principal = $" & CStr(p)
                        rw = rw + 1
                        tapelist(rw) = "final balance = $" & CStr(FV)
                        rw = rw + 1
                        tapelist(rw) = "interest = " & CStr(interst * 100) & "%"
                        rw = rw + 1
                        tapelist(rw) = "----------"
                        rw = rw + 1
                        ' The search adds mantissa to nyears while (1 + i)^(nyears + mantissa) is
                        ' still below FV/p and divides mantissa by 10 otherwise, settling one more
                        ' decimal each time. Example: 10% and FV/p = 2 climbs in steps of 0.1 to
                        ' 7.2, then in steps of 0.01 to 7.27, and so on toward 7.2725.
                        tablefactor = FV / p
                        nyears = 0
                        mantissa = 0.1
                        P0 = (1 + interst) ^ (nyears + mantissa)
                        v = 0
                        iii = 0
                        ' v keeps the previous probe; the loop ends when a probe equals the one
                        ' before, which happens once mantissa is too small to change (1 +
                        ' i)^(nyears + mantissa) in Double precision.
                        Do While P0 <> v
                            v = P0
                            If P0 < tablefactor Then
                                nyears = nyears + mantissa
                            Else
                                mantissa = mantissa * 0.1
                            End If
                            P0 = (1 + interst) ^ (nyears + mantissa)
                            iii = iii + 1
                            ' After 20000 probes the press sets "overflow" and eror and leaves
                            ' without logging a result, with quad still at "n".
                            If iii >= 20000 Then
                                Display.Text = "overflow"
                                eror = 1
                                Exit Sub
                            End If
                        Loop
                        processnumber(Str(nyears))
                        tapelist(rw) = "periods:  " & stump & " "
                        rw = rw + 1
                        Decimalplaces.Text = "2"
                        processnumber(Str(FV - p))
                        tapelist(rw) = "interest: $" & stump
                        rw = rw + 1
                        Decimalplaces.Text = "6"
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        Display.Text = "init. principal"
                        quad = "P"
                End Select
            ' Annuity solver, with ainttog selecting the unknown: present and future find the
            ' per-period rate of a withdrawal or deposit stream, loaninterest the annual rate of a
            ' loan, and fperiods, pperiods and loanperiod the number of periods, in years for
            ' loanperiod. Each run takes three presses: payment, then a rate or period count, then
            ' the target value.
            Case "interestannuity"
                Select Case quad
                    Case "P"
                        ' A payment that is not positive, including text that Val reads as 0,
                        ' brings back the mode's own prompt and keeps quad at "P".
                        If Val(Display.Text) > 0 Then
                            rent = Display.Text
                        Else
                            Select Case ainttog
                                Case "present", "pperiods"
                                    Display.Text = "withdrawal"
                                Case "future", "fperiods"
                                    Display.Text = "deposit"
                                Case "loaninterest", "loanperiod"
                                    Display.Text = "payment"
                            End Select
                            quad = "P"
                            operationexecute = 1
                            decimalcount = 0
                            Exit Sub
                        End If
                        Select Case ainttog
                            Case "fperiods", "pperiods"
                                Display.Text = "int. rate"
                            Case "present", "future"
                                Display.Text = "time periods"
                            Case "loaninterest"
                                Display.Text = "years"
                            Case "loanperiod"
                                Display.Text = "int. rate"
                        End Select
                        quad = "n"
                        operationexecute = 1
                        decimalcount = 0
                    Case "n"
                        ' The second input is a period count or a rate depending on the mode. The
                        ' loan modes work monthly: loaninterest stores years·12 and loanperiod
                        ' stores the annual percent divided by 100 and by 12, so their results are
                        ' converted back before logging.
                        Select Case ainttog
                            Case "present", "future"
                                nyears = Abs(CDbl(Display.Text))
                            Case "fperiods", "pperiods"
                                interst = Display.Text
                                interst = interst / 100
                            Case "loaninterest"
                                nyears = Abs(CDbl(Display.Text)) * 12
                            Case "loanperiod"
                                interst = Display.Text
                                interst = (interst / 100) / 12
                        End Select
                        operationexecute = 1
                        decimalcount = 0
                        ' The third prompt shows the bound checked on the next press, where
                        ' rent·nyears is the plain sum of the payments.
                        Select Case ainttog
                            Case "present"
                                Display.Text = "val < $" & CStr(rent * nyears)
                            Case "future"
                                Display.Text = "val > $" & CStr(rent * nyears)
                            Case "fperiods"
                                Display.Text = "Target Value"
                            Case "pperiods"
                                Display.Text = "Principal"
                            Case "loaninterest"
                                Display.Text = "loan<$" & CStr(rent * nyears)
                            Case "loanperiod"
                                Display.Text = "Loan Principal"
                        End Select
                        quad = "presentvalue"
                    Case "presentvalue"
                        FV = Display.Text
                        Select Case ainttog
                            Case "present"
                                ' At any positive rate the present value of n withdrawals is less
                                ' than their plain sum rent·n, so a value at or above that sum, or
                                ' below zero, has no rate to find and is asked for again. Example:
                                ' 100 over 10 periods needs a value below 1000.
                                If FV >= rent * nyears Or FV < 0 Then
                                    Display.Text = "val < $" & CStr(rent * nyears)
                                    operationexecute = 1
                                    decimalcount = 0
                                    Exit Sub
                                End If
                            Case "future"
                                ' Compounding makes the future value of n deposits larger than
                                ' their sum, so only values above rent·n are accepted.
                                If FV <= rent * nyears Then
                                    Display.Text = "val > $" & CStr(rent * nyears)
                                    operationexecute = 1
                                    decimalcount = 0
                                    Exit Sub
                                End If
                            ' The period-solving modes take the value without a bound here;
                            ' pperiods and loanperiod are tested for a never-ending term further
                            ' down.
                            Case "fperiods"
                            Case "pperiods"
                            Case "loanperiod"
                            Case "loaninterest"
                                If FV >= rent * nyears Or FV < 0 Then
                                    Display.Text = "loan<$" & CStr(rent * nyears)
                                    operationexecute = 1
                                    decimalcount = 0
                                    Exit Sub
                                End If
                        End Select
                        operationexecute = 1
                        decimalcount = 0
                        Select Case ainttog
                            Case "present", "pperiods"
                                tapelist(rw) = "withdrawal = $" & CStr(rent)
                            Case "future", "fperiods"
                                tapelist(rw) = "deposit = $" & CStr(rent)
                            Case "loaninterest", "loanperiod"
                                Display.Text = ""
                                tapelist(rw) = "mo. payment = $" & CStr(rent)
                        End Select
                        rw = rw + 1
                        Select Case ainttog
                            Case "present"
                                tapelist(rw) = "time periods = " & CStr(nyears)
                                rw = rw + 1
                                tapelist(rw) = "present value = $" & CStr(FV)
                            Case "future"
                                tapelist(rw) = "time periods = " & CStr(nyears)
                                rw = rw + 1
                                tapelist(rw) = "target value = $" & CStr(FV)
                            Case "fperiods"
                                tapelist(rw) = "interest = " & CStr(interst * 100) & " %"
                                rw = rw + 1
                                tapelist(rw) = "target value = $" & CStr(FV)
                            Case "pperiods"
                                tapelist(rw) = "interest = " & CStr(interst * 100) & " %"
                                rw = rw + 1
                                tapelist(rw) = "Init. Principal = $" & CStr(FV)
                            Case "loaninterest"
                                tapelist(rw) = "# of years = " & CStr(nyears / 12)
                                rw = rw + 1
                                tapelist(rw) = "Loan Principal = $" & CStr(FV)
                            Case "loanperiod"
                                tapelist(rw) = "interest = " & CStr(interst * 100 * 12) & " %"
                                rw = rw + 1
                                tapelist(rw) = "Loan Principal = $" & CStr(FV)
                        End Select
                        rw = rw + 1
                        tapelist(rw) = "----------"
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        ' With withdrawals, the factor (1 − (1 + i)^−n)/i stays below 1/i, so if
                        ' rent/i is at least the principal the interest alone covers each payment
                        ' and the balance never runs out. Example: 50 per period at 1% against
                        ' 5000 gives 50/0.01 = 5000, which is logged as perpetual.
                        If (ainttog = "pperiods" And rent / interst <= FV) Or (ainttog = "loanperiod" And rent / interst <= FV) Then
                            Select Case ainttog
                                Case "pperiods"
                                    tapelist(rw) = "Time Periods:  perpetual"
                                Case "loanperiod"
                                    tapelist(rw) = "Years:  infinite"
                            End Select
                            rw = rw + 1
                            tapelist(rw) = ""
                            writeout()
                            rw = rw + 1
                            scrolopen()
                            Select Case ainttog
                                Case "pperiods"
                                    Display.Text = "withdrawal"
                                Case "loanperiod"
                                    Display.Text = "payment"
                            End Select
                            quad = "P"
                            Exit Sub
                        End If
                        ' tablefactor = FV/rent is the factor value being searched for. Rate
                        ' searches start at 0 with a step of 0.001 (0.1%), period searches at 0
                        ' with a step of 1.
                        tablefactor = FV / rent
                        Select Case ainttog
                            Case "present", "future", "loaninterest"
                                interst = 0
                                mantissa = 0.001
                            Case "fperiods", "pperiods", "loanperiod"
                                nyears = 0
                                mantissa = 1
                        End Select
                        iii = 0
                        ' The first probe evaluates the mode's factor one step past the start: the
                        ' present-value factor for present, loaninterest, pperiods and loanperiod,
                        ' the future-value factor for future and fperiods.
                        Select Case ainttog
                            Case "present", "loaninterest"
                                P0 = (1 - (1 / (1 + (interst + mantissa)) ^ nyears)) / (interst + mantissa)
                            Case "future"
                                P0 = ((1 + interst + mantissa) ^ nyears - 1) / (interst + mantissa)
                            Case "fperiods"
                                P0 = ((1 + interst) ^ (nyears + mantissa) - 1) / interst
                            Case "pperiods", "loanperiod"
                                P0 = (1 - (1 / (1 + interst) ^ (nyears + mantissa))) / interst
                        End Select
                        ' s records whether stepping can reach the target. The present-value
                        ' factor falls as the rate rises, so present and loaninterest can only
                        ' climb while the probe is above tablefactor; the future-value factor and
                        ' both period factors rise with their variable, so those modes need the
                        ' probe below it. s = 2 means the very first step already overshoots.
                        s = 0
                        If P0 > tablefactor Then
                            Select Case ainttog
                                Case "present", "loaninterest"
                                    s = 1
                                Case "future", "fperiods", "pperiods", "loanperiod"
                                    s = 2
                            End Select
                        Else
                            Select Case ainttog
                                Case "present", "loaninterest"
                                    s = 2
                                Case "future", "fperiods", "pperiods", "loanperiod"
                                    s = 1
                            End Select
                        End If
                        v = 0
                        ' This is the same decimal search as in periodsinglevalue: while the probe
                        ' is still on the near side the variable advances by mantissa, otherwise
                        ' mantissa shrinks tenfold, and the loop stops when two successive probes
                        ' are equal or after 20000 probes.
                        Do While P0 <> v
                            v = P0
                            Select Case s
                                Case 1
                                    Select Case ainttog
                                        Case "present", "loaninterest"
                                            If P0 > tablefactor Then
                                                interst = interst + mantissa
                                            Else
                                                mantissa = mantissa * 0.1
                                            End If
                                        Case "future"
                                            If P0 < tablefactor Then
                                                interst = interst + mantissa
                                            Else
                                                mantissa = mantissa * 0.1
                                            End If
                                        Case "fperiods"
                                            If P0 < tablefactor Then
                                                nyears = nyears + mantissa
                                            Else
                                                mantissa = mantissa * 0.1
                                            End If
                                        Case "pperiods", "loanperiod"
                                            If P0 < tablefactor Then
                                                nyears = nyears + mantissa
                                            Else
                                                mantissa = mantissa * 0.1
                                            End If
                                    End Select
                                ' An overshoot on the first step means the answer lies below the
                                ' smallest step, under 0.1% for the rate modes or under one
                                ' period; that is logged and the mode restarts at the payment
                                ' prompt.
                                Case 2
                                    Select Case ainttog
                                        Case "present", "pperiods"
                                            Display.Text = "withdrawal"
                                        Case "future", "fperiods"
                                            Display.Text = "deposit"
                                        Case "loaninterest", "loanperiod"
                                            Display.Text = "payment"
                                    End Select
                                    quad = "P"
                                    Select Case ainttog
                                        Case "present", "future", "loaninterest"
                                            tapelist(rw) = "Interest Rate:  < 0.1%"
                                        Case "fperiods", "pperiods", "loanperiod"
                                            tapelist(rw) = "Time Periods: < 1"
                                    End Select
                                    rw = rw + 1
                                    tapelist(rw) = ""
                                    writeout()
                                    rw = rw + 1
                                    scrolopen()
                                    Exit Sub
                            End Select
                            Select Case ainttog
                                Case "present", "loaninterest"
                                    P0 = (1 - (1 / (1 + (interst + mantissa)) ^ nyears)) / (interst + mantissa)
                                Case "future"
                                    P0 = ((1 + (interst + mantissa)) ^ nyears - 1) / (interst + mantissa)
                                Case "fperiods"
                                    P0 = ((1 + interst) ^ (nyears + mantissa) - 1) / interst
                                Case "pperiods", "loanperiod"
                                    P0 = (1 - (1 / (1 + interst) ^ (nyears + mantissa))) / interst
                            End Select
                            iii = iii + 1
                            If iii >= 20000 Then
                                Display.Text = "overflow"
                                eror = 1
                                Exit Sub
                            End If
                        Loop
                        ' Results return to the units of the inputs: loaninterest multiplies the
                        ' monthly rate by 12 and loanperiod divides months by 12, and the rate
                        ' modes show the rate times 100 as a percent.
                        Select Case ainttog
                            Case "present", "future"
                                processnumber(Str(interst))
                                tapelist(rw) = "Interest Rate:  " & CStr(CDbl(stump) * 100) & " %"
                            Case "fperiods", "pperiods"
                                processnumber(Str(nyears))
                                tapelist(rw) = "Time Periods:  " & stump & " "
                            Case "loaninterest"
                                interst = interst * 12
                                processnumber(Str(interst))
                                tapelist(rw) = "Interest Rate:  " & CStr(CDbl(stump) * 100) & " %"
                            Case "loanperiod"
                                nyears = nyears / 12
                                processnumber(Str(nyears))
                                tapelist(rw) = "Years:  " & stump & " "
                        End Select
                        rw = rw + 1
                        Decimalplaces.Text = "2"
                        ' Interest is the gap between the value and the plain sum of payments,
                        ' rent·nyears. loanperiod multiplies by 12 again because nyears was just
                        ' turned back into years. Example: a 1257.79 target reached by ten
                        ' deposits of 100 shows 257.79.
                        Select Case ainttog
                            Case "pperiods", "fperiods", "present", "future"
                                processnumber(Str(Abs(FV - rent * nyears)))
                                tapelist(rw) = "interest earned: $" & stump
                            Case "loaninterest"
                                processnumber(Str(Abs(FV - rent * nyears)))
                                tapelist(rw) = "interest paid: $" & stump
                            Case "loanperiod"
                                processnumber(Str(Abs(FV - rent * nyears * 12)))
                                tapelist(rw) = "interest paid: $" & stump
                        End Select
                        Decimalplaces.Text = "6"
                        rw = rw + 1
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        Select Case ainttog
                            Case "present", "pperiods"
                                Display.Text = "withdrawal"
                            Case "future", "fperiods"
                                Display.Text = "deposit"
                            Case "loaninterest", "loanperiod"
                                Display.Text = "payment"
                        End Select
                        quad = "P"
                End Select
            ' Future value of a deposit stream, rent·((1 + i)^n − 1)/i. Example: 100 per period at
            ' 5% for 10 periods gives a factor of about 12.578, a value of about 1257.79 and
            ' 257.79 of interest.
            Case "annuityfuture"
                Select Case quad
                    Case "P"
                        If Val(Display.Text) > 0 Then
                            rent = Display.Text
                            Display.Text = "int. rate"
                            quad = "interst"
                            operationexecute = 1
                            decimalcount = 0
                        Else
                            Display.Text = "deposit"
                            quad = "P"
                            operationexecute = 1
                            decimalcount = 0
                        End If
                    Case "interst"
                        interst = Display.Text
                        ' The future-value factor divides by the rate, so a zero rate is refused.
                        If interst = 0 Then
                            Display.Text = "int. rate"
                            operationexecute = 1
                            decimalcount = 0
                            Exit Sub
                        End If
                        interst = interst / 100
                        Display.Text = "periods"
                        quad = "n"
                        operationexecute = 1
                        decimalcount = 0
                    Case "n"
                        nyears = System.Math.Abs(CDbl(Display.Text))
                        operationexecute = 1
                        decimalcount = 0
                        tapelist(rw) = "deposit = $" & CStr(rent)
                        rw = rw + 1
                        tapelist(rw) = "int. rate = " & CStr(interst * 100) & "%"
                        rw = rw + 1
                        tapelist(rw) = "time periods = " & CStr(nyears)
                        rw = rw + 1
                        tapelist(rw) = "----------"
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        P0 = ((1 + interst) ^ nyears - 1) / interst
                        FV = rent * P0
                        intgained = FV - rent * nyears
                        Decimalplaces.Text = "2"
                        processnumber(Str(FV))
                        tapelist(rw) = "Fut. Value:  $ " & stump
                        rw = rw + 1
                        processnumber(Str(intgained))
                        tapelist(rw) = "Interest:  $ " & stump
                        rw = rw + 1
                        Decimalplaces.Text = "6"
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        Display.Text = "deposit"
                        quad = "P"
                End Select
            ' Deposit needed to reach a target: FV divided by the same future-value factor.
            ' Example: a target of 1257.79 at 5% over 10 periods needs about 100 per period.
            Case "annuitypayment"
                Select Case quad
                    Case "P"
                        FV = Display.Text
                        Display.Text = "int. rate"
                        quad = "interst"
                        operationexecute = 1
                        decimalcount = 0
                    Case "interst"
                        interst = Display.Text
                        If interst = 0 Then
                            Display.Text = "int. rate"
                            operationexecute = 1
                            decimalcount = 0
                            Exit Sub
                        End If
                        interst = interst / 100
                        Display.Text = "periods"
                        quad = "n"
                        operationexecute = 1
                        decimalcount = 0
                    Case "n"
                        nyears = Display.Text
                        operationexecute = 1
                        decimalcount = 0
                        tapelist(rw) = "Final Value = $" & CStr(FV)
                        rw = rw + 1
                        tapelist(rw) = "int. rate = " & CStr(interst * 100) & "%"
                        rw = rw + 1
                        tapelist(rw) = "time periods = " & CStr(nyears)
                        rw = rw + 1
                        tapelist(rw) = "----------"
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        P0 = ((1 + interst) ^ nyears - 1) / interst
                        rent = FV / P0
                        intgained = FV - rent * nyears
                        Decimalplaces.Text = "2"
                        processnumber(Str(rent))
                        tapelist(rw) = "Req. deposit:  $ " & stump
                        rw = rw + 1
                        processnumber(Str(intgained))
                        tapelist(rw) = "Interest:  $ " & stump
                        rw = rw + 1
                        Decimalplaces.Text = "6"
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        Display.Text = "Target Value"
                        quad = "P"
                End Select
            ' Present value of a withdrawal stream, rent·(1 − (1 + i)^−n)/i. Example: 100 per
            ' period at 5% for 10 periods gives a factor of about 7.7217, a value of about 772.17
            ' and 227.83 of interest.
            Case "apresvalue"
                Select Case quad
                    Case "P"
                        rent = Display.Text
                        Display.Text = "int. rate"
                        quad = "interst"
                        operationexecute = 1
                        decimalcount = 0
                    Case "interst"
                        interst = Display.Text
                        If interst = 0 Then
                            Display.Text = "int. rate"
                            operationexecute = 1
                            decimalcount = 0
                            Exit Sub
                        End If
                        interst = interst / 100
                        Display.Text = "periods"
                        quad = "n"
                        operationexecute = 1
                        decimalcount = 0
                    Case "n"
                        nyears = Display.Text
                        operationexecute = 1
                        decimalcount = 0
                        tapelist(rw) = "Withdrawal = $" & CStr(rent)
                        rw = rw + 1
                        tapelist(rw) = "int. rate = " & CStr(interst * 100) & "%"
                        rw = rw + 1
                        tapelist(rw) = "time periods = " & CStr(nyears)
                        rw = rw + 1
                        tapelist(rw) = "----------"
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        P0 = (1 - (1 / (1 + interst) ^ nyears)) / interst
                        principal = rent * P0
                        intgained = rent * nyears - principal
                        Decimalplaces.Text = "2"
                        processnumber(Str(CDbl(principal)))
                        tapelist(rw) = "Present Value:  $ " & stump
                        rw = rw + 1
                        processnumber(Str(intgained))
                        tapelist(rw) = "Interest:  $ " & stump
                        rw = rw + 1
                        Decimalplaces.Text = "6"
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        Display.Text = "withdrawal"
                        quad = "P"
                End Select
            ' Largest level withdrawal a principal supports: the principal divided by the
            ' present-value factor. Example: 772.17 at 5% over 10 periods allows about 100 per
            ' period.
            Case "amaxwithdrawal"
                Select Case quad
                    Case "P"
                        principal = CDbl(Display.Text)
                        Display.Text = "int. rate"
                        quad = "interst"
                        operationexecute = 1
                        decimalcount = 0
                    Case "interst"
                        interst = Display.Text
                        If interst = 0 Then
                            Display.Text = "int. rate"
                            operationexecute = 1
                            decimalcount = 0
                            Exit Sub
                        End If
                        interst = interst / 100
                        Display.Text = "periods"
                        quad = "n"
                        operationexecute = 1
                        decimalcount = 0
                    Case "n"
                        nyears = Display.Text
                        ' A zero period count is refused because the factor would be (1 − 1)/i = 0
                        ' and the withdrawal would be the principal divided by zero.
                        If nyears = 0 Then
                            Display.Text = "periods"
                            operationexecute = 1
                            decimalcount = 0
                            Exit Sub
                        End If
                        operationexecute = 1
                        decimalcount = 0
                        tapelist(rw) = "Principal = $" & CStr(principal)
                        rw = rw + 1
                        tapelist(rw) = "int. rate = " & CStr(interst * 100) & "%"
                        rw = rw + 1
                        tapelist(rw) = "time periods = " & CStr(nyears)
                        rw = rw + 1
                        tapelist(rw) = "----------"
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        P0 = (1 - (1 / (1 + interst) ^ nyears)) / interst
                        rent = principal / P0
                        intgained = rent * nyears - principal
                        Decimalplaces.Text = "2"
                        processnumber(Str(rent))
                        tapelist(rw) = "Max Withdrawal:  $ " & stump
                        rw = rw + 1
                        processnumber(Str(intgained))
                        tapelist(rw) = "Interest:  $ " & stump
                        rw = rw + 1
                        Decimalplaces.Text = "6"
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        Display.Text = "Principal"
                        quad = "P"
                End Select
            ' Grouped statistics: each pair of presses adds one value with its frequency. The sums
            ' and arrays are fields that keep growing from pair to pair, so each result covers
            ' every entry so far, and nothing in this code clears them.
            Case "stddevgroup"
                Select Case quad
                    Case "p"
                        ' Before a new value is read, the tape entry just above, which holds the
                        ' last statistic line, is rewritten with the previous value and frequency
                        ' and no statistic.
                        If meancount > 0 Then tapelist(rw - 1) = CStr(v) & "   " & CStr(p) & ":   "
                        v = Display.Text
                        Display.Text = "population"
                        quad = "i"
                        operationexecute = 1
                        decimalcount = 0
                    Case "i"
                        ' Frequencies are rounded down and made non-negative, so 2.9 becomes 2 and
                        ' −2.5 becomes 3.
                        p = System.Math.Abs(Int(CDbl(Display.Text)))
                        ' meencount is the total frequency N and meancount the number of entries;
                        ' entries are stored from index 1, the value in meendata and the frequency
                        ' in meddata.
                        meencount = meencount + p
                        meancount = meancount + 1
                        meendata(meancount) = v
                        meddata(meancount) = p
                        ' firstnumber and firstnumbersquared are Σf·x and Σf·x², giving the mean
                        ' Σf·x/N and the rms √(Σf·x²/N).
                        firstnumber = firstnumber + v * p
                        firstnumbersquared = firstnumbersquared + v ^ 2 * p
                        meen = firstnumber / meencount
                        meensqrd = (firstnumbersquared / meencount) ^ 0.5
                        meensqrd2 = meen ^ 2
                        nmusqrd = meencount * meensqrd2
                        ' sumfxsqrd recomputes Σf·x² from the arrays, and the sample variance is
                        ' (Σf·x² − N·mean²)/(N − 1). Example: 2 with frequency 3 and 4 with
                        ' frequency 1 give N = 4, mean 2.5, Σf·x² = 28, variance (28 − 25)/3 = 1,
                        ' s = 1 and rms √7 ≈ 2.646.
                        sumfxsqrd = 0
                        For i = 1 To meancount
                            sumfxsqrd = sumfxsqrd + (meendata(i) ^ 2) * meddata(i)
                        Next i
                        ' With N = 1 the division by N − 1 is skipped, and variance and stddev
                        ' keep the values they already held.
                        If (meencount - 1) > 0 Then
                            variance = (sumfxsqrd - nmusqrd) / (meencount - 1)
                            stddev = (variance) ^ 0.5
                        End If
                        Select Case ainttog
                            Case "stddev"
                                processnumber(Str(stddev))
                                tapelist(rw) = CStr(v) & ",  " & CStr(p) & ":     s =" & stump
                            Case "variance"
                                processnumber(Str(variance))
                                tapelist(rw) = CStr(v) & ",  " & CStr(p) & ":     s2 =" & stump
                            Case "meangroup"
                                processnumber(Str(meen))
                                tapelist(rw) = CStr(v) & ",  " & CStr(p) & ":     µ =" & stump
                            Case "rmsgroup"
                                processnumber(Str(meensqrd))
                                tapelist(rw) = CStr(v) & ",  " & CStr(p) & ":    rms =" & stump
                            Case "modegroup"
                                ' Bubble sort by value that swaps the frequencies alongside so
                                ' each pair stays matched, repeating until a full pass makes no
                                ' swap. The sort reorders the stored arrays, which does not affect
                                ' the running sums.
                                flip = 1
                                Do While flip <> 0
                                    flip = 0
                                    For i = 1 To (meancount - 1)
                                        If meendata(i) > meendata(i + 1) Then
                                            trans = meendata(i + 1)
                                            meendata(i + 1) = meendata(i)
                                            meendata(i) = trans
                                            trans = meddata(i + 1)
                                            meddata(i + 1) = meddata(i)
                                            meddata(i) = trans
                                            flip = 1
                                        End If
                                    Next i
                                Loop
                                ' values(2, i) adds to entry i the frequencies of every later
                                ' entry with the same value, so the first entry of a run of equal
                                ' values holds the run's total.
                                For i = 1 To meancount
                                    values(1, i) = meendata(i)
                                    values(2, i) = meddata(i)
                                    For k = i + 1 To meancount
                                        If meendata(i) = meendata(k) Then
                                            values(2, i) = values(2, i) + meddata(k)
                                        End If
                                    Next k
                                Next i
                                ' The first entry with a strictly higher count wins, so ties go to
                                ' the smaller value. Example: entries 5×2, 3×2 and 5×1 sort to 3,
                                ' 5, 5 with totals 2, 3, 1, giving mode 5; with only 3×2 and 5×2
                                ' the mode is 3.
                                highcount = 0
                                For i = 1 To meancount
                                    If values(2, i) > highcount Then
                                        mode = values(1, i)
                                        highcount = values(2, i)
                                    End If
                                Next i
                                processnumber(Str(mode))
                                tapelist(rw) = v & "   " & p & ":    mode =" & stump
                            Case "mediangroup"
                                flip = 1
                                Do While flip <> 0
                                    flip = 0
                                    For i = 1 To meancount - 1
                                        If meendata(i) > meendata(i + 1) Then
                                            trans = meendata(i + 1)
                                            meendata(i + 1) = meendata(i)
                                            meendata(i) = trans
                                            trans = meddata(i + 1)
                                            meddata(i + 1) = meddata(i)
                                            meddata(i) = trans
                                            flip = 1
                                        End If
                                    Next i
                                Loop
                                trans = 0
                                median = 0
                                ' Walks the sorted entries with a running frequency total and
                                ' takes the first value whose total reaches N/2. Example: 1×1 and
                                ' 3×2 give N = 3, and the total first reaches 1.5 at the second
                                ' entry, so the median is 3.
                                For iii = 1 To meancount
                                    trans = trans + meddata(iii)
                                    If trans >= meencount / 2 Then
                                        median = meendata(iii)
                                        If (meencount / 2) - 1 = (trans - meddata(iii)) Then
                                            If iii > 1 Then
                                                If meencount / 2 <> Int(meencount / 2) Then
                                                    median = (meendata(iii) + meendata(iii - 1)) / 2
                                                Else
                                                    median = meendata(iii)
                                                End If
                                            Else
                                                median = meendata(iii)
                                            End If
                                        End If
                                        ' When the running total equals N/2 exactly, the middle
                                        ' falls between this value and the next, and the two are
                                        ' averaged. Example: 1×2 and 3×2 give N = 4, the total
                                        ' hits 2 at the first entry, so the median is (1 + 3)/2 =
                                        ' 2.
                                        If (meencount / 2) + 1 = trans + 1 Then
                                            If iii < meancount Then
                                                median = (meendata(iii) + meendata(iii + 1)) / 2
                                            Else
                                                median = meendata(iii)
                                            End If
                                        End If
                                        ' Setting iii to meancount makes the Next end the loop
                                        ' once the median is found.
                                        iii = meancount
                                    End If
                                Next iii
                                processnumber(Str(median))
                                tapelist(rw) = v & "   " & p & ":    median =" & stump
                        End Select
                        ' Each statistic choice writes its tape line here, and then the next value
                        ' is asked for.
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        Display.Text = "value"
                        quad = "p"
                        operationexecute = 1
                        decimalcount = 0
                    ' A quad other than "p" or "i" jumps straight to outeren, the label at the end
                    ' of the Sub.
                    Case Else
                        GoTo outeren
                End Select
            ' Numeric integration reads a mean and a standard deviation once, then keeps taking
            ' lower and upper limits and integrates normalcurvevalue(p, sd, x) between them with
            ' the trapezoid rule.
            Case "numintegration"
                Select Case quad
                    Case "P"
                        p = Display.Text
                        Display.Text = "Std. Deviation"
                        quad = "SD"
                        operationexecute = 1
                        decimalcount = 0
                    Case "SD"
                        sd = Display.Text
                        ' Only a positive standard deviation is accepted; zero or a negative value
                        ' is asked for again.
                        If sd <= 0 Then
                            Display.Text = "Std. Deviation"
                            quad = "SD"
                            operationexecute = 1
                            decimalcount = 0
                            Exit Sub
                        End If
                        operationexecute = 1
                        decimalcount = 0
                        Display.Text = "X (lower limit)"
                        quad = "x1"
                        tapelist(rw) = "mean= " & CStr(p) & " "
                        rw = rw + 1
                        tapelist(rw) = "std. dev.= " & CStr(sd)
                        writeout()
                        rw = rw + 1
                        scrolopen()
                    Case "x1"
                        X1 = Display.Text
                        operationexecute = 1
                        decimalcount = 0
                        Display.Text = "X (upper limit)"
                        quad = "x2"
                    Case "x2"
                        X2 = Display.Text
                        operationexecute = 1
                        decimalcount = 0
                        ' Limits entered in reverse order are swapped so that the panel width
                        ' below is positive.
                        If X2 < X1 Then
                            trans = X1
                            X1 = X2
                            X2 = trans
                        End If
                        tapelist(rw) = "lower limit= " & CStr(X1)
                        rw = rw + 1
                        tapelist(rw) = "upper limit= " & CStr(X2)
                        rw = rw + 1
                        tapelist(rw) = "---------------"
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        ' area starts at 0 and area2 at 1 so that the While test is true on entry;
                        ' toppp is the number of trapezoids, starting with a single panel of width
                        ' X2 − X1.
                        area = 0
                        area2 = 1
                        toppp = 1
                        iii = 0
                        Xlow = X1
                        Xwidth = (X2 - X1) / 1
                        ' Each pass recomputes the area with toppp panels and then adds 50 more
                        ' panels (1, 51, 101, ...) for the next pass; the loop ends when a pass
                        ' gives the same area as the pass before.
                        Do While area <> area2
                            area2 = area
                            area = 0
                            For k = 1 To toppp
                                Select Case ainttog
                                    Case "normalcurve"
                                        pp = normalcurvevalue(p, sd, Xlow)
                                        pp2 = normalcurvevalue(p, sd, Xlow + Xwidth)
                                End Select
                                ' Each trapezoid adds (f(Xlow) + f(Xlow + width))·width/2.
                                ' Example: one panel from 0 to 2 with f(0) = 1 and f(2) = 3 adds
                                ' (1 + 3)·2/2 = 4.
                                area = area + (pp + pp2) * Xwidth / 2
                                Xlow = Xlow + Xwidth
                            Next k
                            ' area is replaced by the value read back from stump, so the
                            ' convergence test compares processnumber results rather than raw
                            ' sums.
                            processnumber(Str(area))
                            area = stump
                            toppp = toppp + 50
                            Xwidth = (X2 - X1) / toppp
                            Xlow = X1
                            ' Once iii reaches 8000 the loop gives up, shows "overflow" and logs
                            ' the pass count with the last area, leaving quad at "x2".
                            If iii >= 8000 Then
                                Display.Text = "overflow"
                                tapelist(rw) = CStr(iii) & ". " & CStr(area)
                                writeout()
                                rw = rw + 1
                                scrolopen()
                                Exit Sub
                            End If
                            iii = iii + 1
                        Loop
                        tapelist(rw) = "Area= " & CStr(area)
                        rw = rw + 1
                        tapelist(rw) = ""
                        writeout()
                        rw = rw + 1
                        scrolopen()
                        Display.Text = "X (lower limit)"
                        quad = "x1"
                End Select
        End Select
' Reached directly only from the stddevgroup Case Else; nothing follows the label but the end of
' the Sub.
outeren:
    End Sub
End Class
