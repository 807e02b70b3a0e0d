' Runs the calculator form's two least-squares fits and its tape, memory, constant, precision and
' dialog buttons. Each regression button keeps its input state in its own caption. The linear
' button alternates X and Y, and the multiple button cycles X1, X2 and Y. Each finished point is
' stored, printed to tapelist at row rw, and refitted from every stored point. regression2 and
' regressionMultiple then evaluate the fitted coefficients for new inputs. Display.Text serves as
' both prompt and number entry, and the eror flag blocks later steps after a failure.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class Calculator
	Inherits System.Windows.Forms.Form

    Public Shared Property DefInstance() As Calculator
        Get
            ' The form is created again when none exists or the last one was disposed, so callers
            ' never receive a disposed form.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is raised only for the duration of the New Calculator() call.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New Calculator()
                m_InitializingDefInstance = False
            End If
            ' Assigning to the property name sets the value the getter returns.
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As Calculator)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    ''' <summary>
    ''' Evaluates the fitted plane a2 + b1*X1 + b2*X2 over two entries, toggling note between
    ''' "Select X1." and "Select X2.". If the display still shows a prompt, nothing has been entered
    ''' yet, so only the prompt is restored.
    ''' </summary>
    Private Sub regressionMultiple()


        'keeps screen blank at start of input
        If Display.Text = "input X1" Or Display.Text = "input X2" Or Display.Text = "input Y" Or Display.Text = "Select X1." Then
            Display.Text = "Select X1."
            note = "Select X1."
            Exit Sub
        ElseIf Display.Text = "Select X2." Then
            Display.Text = "Select X2."
            note = "Select X2."
            Exit Sub
        End If

        'for detecting zero in the display, indicates end of input
        On Error GoTo L14
        ' CDbl raises an error on non-numeric text, which jumps to L14. A magnitude at or below
        ' 1.0E-100 is treated as zero.
        If System.Math.Abs(CDbl(Display.Text)) <= 1.0E-100 Then
            Display.Text = "Error"
            ebox.Visible = "false"
            eror = 1
        End If
        On Error GoTo 0
        ' response is cleared before qualify runs, so a zero result always means this entry was
        ' refused. The counters are then reset for a fresh entry.
        response = 0
        response = qualify(Display.Text)
        If response = 0 Then
            Display.Text = "Re-enter."
            operationexecute = 1
            decimalcount = 0
            Exit Sub
        End If
        ' When check100 leaves goeror at 2, the entry is abandoned with the same resets as a
        ' refused entry.
        check100()
        If goeror = 2 Then
            operationexecute = 1
            decimalcount = 0
            Exit Sub
        End If

        ' The X2 branch is tested first and does not change note, so only one of the two branches
        ' runs per call. Example: with note "Select X1." and display 3, X1 becomes 3 and note
        ' flips to X2. Entering 5 next gives y = a2 + 3*b1 + 5*b2, prints two tape rows, and flips
        ' note back.
        If note = "Select X2." Then
            y = a2 + b1 * X1 + b2 * CDbl(Display.Text) 'calculate y
            ' processnumber leaves its formatted text in stump. X1's text is copied to runner2
            ' before the next call overwrites stump.
            processnumber(Str(X1)) 'puts in commas
            runner2 = stump
            processnumber(Display.Text) 'puts in commas
            ' Every tape row follows the same steps: store at tapelist(rw), call writeout, advance
            ' rw, then call scrolopen.
            tapelist(rw) = "X1=" & runner2 & ", X2=" & stump
            writeout()
            rw = rw + 1
            scrolopen()
            processnumber(Str(y)) 'puts in commas
            tapelist(rw) = "  Y= " & stump
            writeout()
            rw = rw + 1
            scrolopen()
            operationexecute = 1
            functionsupport()
        End If
        If note = "Select X1." Then
            X1 = CDbl(Display.Text) 'get X1, pause for X2
            operationexecute = 1
            functionsupport()
        End If
        ' The prompt toggles after either branch, so the next call knows which value to expect.
        If note = "Select X1." Then
            Display.Text = "Select X2."
            note = "Select X2."
        Else
            Display.Text = "Select X1."
            note = "Select X1."
        End If

        ' Leaving here keeps normal runs from falling into the error block.
        Exit Sub
L14:
        Display.Text = "Error"
        ebox.Visible = "false"
        eror = 1

    End Sub
    ''' <summary>
    ''' Evaluates the fitted line a + b*x for the entered X and prints X with its Y. An empty
    ''' display or a prompt only resets the prompt.
    ''' </summary>
    Private Sub regression2()

        If Not Display.Text = "" Then
            If Display.Text = "input X" Or Display.Text = "input Y" Or Display.Text = "Select X." Then 'keeps screen blank at start of input
                Display.Text = "Select X."
                Exit Sub
            End If
            response = 0
            response = qualify(Display.Text)
            If response = 0 Then
                Display.Text = "Re-enter."
                operationexecute = 1
                Exit Sub
            End If


            'enter number into display if number is not = 0
            check100()
            If goeror = 2 Then
                operationexecute = 1
                Exit Sub
            End If
        Else
            Display.Text = "Select X."
            Exit Sub
        End If

        ' The X half of the tape row uses the raw display text, and the Y half uses the formatted
        ' stump.
        y = a + b * CDbl(Display.Text) 'this executes the regression formula
        processnumber(Str(y))
        tapelist(rw) = "X= " & Display.Text & ":  Y= " & stump
        writeout()
        rw = rw + 1
        scrolopen()

        Display.Text = "Select X."
        operationexecute = 1
        functionsupport()

    End Sub
    ''' <summary>
    ''' Steps the constants selector one place backward through a fixed ring of ten. The order is
    ''' pi, rand, R2, R, h, k, G, mol, c, e, and back to pi. Text outside the ring is left
    ''' unchanged.
    ''' </summary>
    Private Sub cnstntreverse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cnstntreverse.Click

        Dim c As String


        fixdecimal_Click()
        'This reverses the ordinary order of constants when the constant button is toggled by
        'successive clicks.


        c = constants_Renamed.Text
        ' Each test reads the local copy c rather than the label, so a label just changed cannot
        ' match a later test. The GoTo only skips the remaining tests.
        If c = "pi" Then constants_Renamed.Text = "rand" : GoTo ending 'turn to rand
        If c = "e" Then constants_Renamed.Text = "pi" : GoTo ending
        If c = "c" Then constants_Renamed.Text = "e" : GoTo ending
        If c = "mol" Then constants_Renamed.Text = "c" : GoTo ending
        If c = "G" Then constants_Renamed.Text = "mol" : GoTo ending
        If c = "k" Then constants_Renamed.Text = "G" : GoTo ending
        If c = "h" Then constants_Renamed.Text = "k" : GoTo ending
        If c = "R" Then constants_Renamed.Text = "h" : GoTo ending
        If c = "R2" Then constants_Renamed.Text = "R" : GoTo ending
        If c = "rand" Then constants_Renamed.Text = "R2" : GoTo ending

ending:
        equal.Focus()
        Exit Sub

    End Sub


    ''' <summary>
    ''' Opening the menu does the same load as clicking it.
    ''' </summary>
    Public Sub loadtape_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles loadtape.Popup
        loadtape_Click(eventSender, eventArgs)
    End Sub
    ''' <summary>
    ''' Appends a saved tape after the rows already present, starting at row rw. Of the counts read
    ''' first, the stored row count becomes vv and the stored overlong count is added to overlongs.
    ''' Example: with rw = 10 and vv = 4, rows 10 to 14 are filled and rw becomes 14.
    ''' </summary>
    Public Sub loadtape_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles loadtape.Click


        Dim savedoverlongs As Integer
        'loads a tape from the tapelist.txt file
        On Error GoTo nofile
        ' The relative path resolves against the current working directory. File number 2 is
        ' shared with Savetape_Click.
        FileOpen(2, "tapelist.txt", OpenMode.Input)
        Input(2, vv)
        Input(2, savedoverlongs)
        overlongs = overlongs + savedoverlongs
        For i = 0 To vv
            Input(2, tapelist(rw + i))
        Next i
        ' Error trapping covers only the open and the reads. Closing and refreshing run untrapped.
        On Error GoTo 0
        FileClose()
        rw = rw + vv
        scrollused = 1
        Call writeout()
        Call scrolopen()
        equal.Focus()
        Exit Sub
nofile:
        ' A file that ends early leaves vv as read, which writeout would add to rw.
        FileClose()
        ' vv is reset so that writeout sees no pending rows after a failed load.
        vv = 0
        Display.Text = "No tape saved."
        eror = 1
    End Sub

    ''' <summary>
    ''' Saves the tape in the form loadtape_Click reads: vv (the last row, rw - 1), the overlong
    ''' count, then rows 0 to vv. WriteLine quotes each row, so commas and spaces come back whole.
    ''' </summary>
    Public Sub Savetape_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Savetape.Click

        ' Opening for Output creates the file or empties an existing one. Only this open is
        ' trapped, and any failure shows the drive message.
        On Error GoTo nofile
        FileOpen(2, "tapelist.txt", OpenMode.Output)
        On Error GoTo 0
        ' An empty tape (rw = 0) writes -1 and no rows. Loading that file runs no reads and lowers
        ' rw by one.
        WriteLine(2, rw - 1)
        WriteLine(2, overlongs)
        For i = 0 To rw - 1
            WriteLine(2, tapelist(i))
        Next i
        FileClose()
        equal.Focus()
        Exit Sub
nofile:
        Display.Text = "No C: drive"
        eror = 1
    End Sub

    ''' <summary>
    ''' Moves the memory slot down by one, wrapping 0 to 9, and shows that slot's value. It does
    ''' nothing while eror is set. A memset outside 0 to 9 matches no case and stays as it is.
    ''' </summary>
    Private Sub memdown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles memdown.Click

        If eror = 0 Then
            Select Case memset
                Case 0
                    lblMemory.Text = "Memory - 9"
                    memset = 9
                Case 1
                    lblMemory.Text = "Memory - 0"
                    memset = 0
                Case 2
                    lblMemory.Text = "Memory - 1"
                    memset = 1
                Case 3
                    lblMemory.Text = "Memory - 2"
                    memset = 2
                Case 4
                    lblMemory.Text = "Memory - 3"
                    memset = 3
                Case 5
                    lblMemory.Text = "Memory - 4"
                    memset = 4
                Case 6
                    lblMemory.Text = "Memory - 5"
                    memset = 5
                Case 7
                    lblMemory.Text = "Memory - 6"
                    memset = 6
                Case 8
                    lblMemory.Text = "Memory - 7"
                    memset = 7
                Case 9
                    lblMemory.Text = "Memory - 8"
                    memset = 8
            End Select
            ' The list is cleared first so it holds only the current slot's value.
            Mem.Items.Clear()
            Mem.Items.Add("  " & VB6.Format(memory(memset), ""))
        End If
        equal.Focus()
        Exit Sub

    End Sub
    ''' <summary>
    ''' The first click, while the caption reads "Mreg", prints the header and sets the first
    ''' prompt. Every later click stores the display under the role named by the caption, then moves
    ''' the caption on. A completed Y fits the plane through all points so far.
    ''' </summary>
    Private Sub multipleregression_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles multipleregression.Click

        Dim btext As String
        Dim m1text As String
        Dim m2text As String
        Dim stderrtext As String
        Dim coeftext As String

        fixdecimal_Click()

        ' Once n exceeds 1000, the button ignores further input.
        If n > 1000 Then
            Exit Sub
        End If

        If Not Display.Text = "" Then
            If Display.Text = "input X1" Or Display.Text = "input X2" Or Display.Text = "input Y" Then 'keeps screen blank at start of input
                Exit Sub
            End If
            response = 0
            response = qualify(Display.Text)
            If response = 0 Then
                Display.Text = "Re-enter."
                operationexecute = 1
                decimalcount = 0
                Exit Sub
            End If


            'enter number into display if number is not = 0
            check100()
            If goeror = 2 Then
                operationexecute = 1
                decimalcount = 0
                Exit Sub
            End If
        End If

        If eror = 0 Then

            rgon = 1
            operation = "Mreg"
            If multipleregression.Text = "Mreg" Then 'runs the displays in the multiple regr mode

                multipleregression.Text = "X1"
                nn = 0
                nudge = 0
                Display.Text = "input X1"
                ' The integer is converted to text implicitly, which Option Strict Off allows.
                Decimalplaces.Text = 4
                tapelist(rw) = "Multiple Regression Anal."
                writeout()
                rw = rw + 1
                scrolopen()
                tapelist(rw) = "n     X1     X2     Y"
                writeout()
                rw = rw + 1
                scrolopen()
                tapelist(rw) = "-----------------------"
                writeout()
                rw = rw + 1
                scrolopen()


                ' Replay reprints stored points and sets nn to n2*3, so the next input starts
                ' point n2+1.
                If replay2 = 1 Then 'redisplays replay data
                    For j = 1 To n2
                        tapelist(rw) = j & ".  " & X1input(j) & ",   " & X2input(j) & ",   " & Y2input(j)
                        writeout()
                        rw = rw + 1
                        scrolopen()
                    Next j
                    nn = n2 * 3
                    replay2 = 0
                End If
                Exit Sub 'have the first input display
            End If

            ' n is computed before nn is incremented. nn values 0, 1 and 2 give n = 1, and nn = 3
            ' gives n = 2, so all three inputs of a point share one index.
            n = 1 + Int(nn / 3)
            n2 = n
            nn = nn + 1 'keeps a running tally of all inputs

            Call inputsupport()

            Select Case multipleregression.Text
                Case "X1"
                    X1input(n) = Display.Text
                    multipleregression.Text = "X2"
                    goregression = 0
                    Display.Text = "input X2"
                    operationexecute = 1 : decimalcount = 0
                Case "X2"
                    X2input(n) = Display.Text
                    multipleregression.Text = "Y"
                    goregression = 0
                    Display.Text = "input Y"
                    operationexecute = 1 : decimalcount = 0
                Case "Y"
                    Y2input(n) = Display.Text
                    multipleregression.Text = "X1"
                    goregression = 1
                    Display.Text = "input X1"
                    operationexecute = 1 : decimalcount = 0
                    ' After a results block has printed, rw backs up four rows, exactly the size
                    ' of that block. The new point row and fresh results then overwrite the old
                    ' results.
                    If nudge = 1 Then rw = rw - 4
                    tapelist(rw) = n & ".  " & X1input(n) & ", " & X2input(n) & ", " & Y2input(n)
                    writeout()
                    rw = rw + 1
                    scrolopen()
            End Select


            ' A plane needs at least three points, and results are refitted only when a Y
            ' completes a point.
            If n >= 3 And goregression = 1 Then 'figures from n=3
                sumX1val = 0 : sumX2val = 0 : sumY2val = 0 : sumY2sqrd = 0
                sumX1sqrd = 0 : sumX2sqrd = 0 : sumX1timesY = 0 : sumX2timesY = 0 : sumX1timesX2 = 0 : stderr = 0

                For i = 1 To n
                    sumX1val = sumX1val + CDbl(X1input(i))
                    sumX2val = sumX2val + CDbl(X2input(i))
                    sumY2val = sumY2val + CDbl(Y2input(i))
                    sumY2sqrd = sumY2sqrd + System.Math.Pow(CDbl(Y2input(i)), 2)
                    sumX1sqrd = sumX1sqrd + (System.Math.Pow(CDbl(X1input(i)), 2))
                    sumX2sqrd = sumX2sqrd + System.Math.Pow(CDbl(X2input(i)), 2)
                    sumX1timesY = sumX1timesY + (CDbl(X1input(i)) * CDbl(Y2input(i)))
                    sumX2timesY = sumX2timesY + (CDbl(X2input(i)) * CDbl(Y2input(i)))
                    sumX1timesX2 = sumX1timesX2 + (CDbl(X1input(i)) * CDbl(X2input(i)))
                Next i
                x1bar = sumX1val / n
                x2bar = sumX2val / n
                y2bar = sumY2val / n
                ' Converts the raw sums to sums of deviations from the mean. Example: X1 values 1,
                ' 2 and 3 give a sum of squares of 14, less 3*2^2, which is 2.
                sumY2sqrd = sumY2sqrd - (n * y2bar ^ 2)
                sumX1sqrd = sumX1sqrd - (n * x1bar ^ 2)
                sumX2sqrd = sumX2sqrd - (n * x2bar ^ 2)
                sumX1timesY = sumX1timesY - (n * x1bar * y2bar)
                sumX2timesY = sumX2timesY - (n * x2bar * y2bar)
                sumX1timesX2 = sumX1timesX2 - (n * x1bar * x2bar)
                ' The determinant is zero when X1 and X2 are perfectly correlated or either one is
                ' constant. The message then replaces the display and no results print, though
                ' the point stays stored.
                If (System.Math.Pow(sumX1timesX2, 2) - (sumX1sqrd * sumX2sqrd)) <> 0 Then
                    ' Solves the two normal equations by Cramer's rule for b2, then
                    ' back-substitutes into the first equation for b1. In exact arithmetic, a
                    ' constant X1 makes the determinant zero, so b1's divisor is nonzero here.
                    b2 = (((sumX1timesY * sumX1timesX2) - (sumX1sqrd * sumX2timesY)) / ((sumX1timesX2 ^ 2) - (sumX1sqrd * sumX2sqrd)))
                    b1 = ((sumX1timesY - (b2 * sumX1timesX2)) / sumX1sqrd)
                    a2 = y2bar - (b1 * x1bar) - (b2 * x2bar)
                Else
                    Display.Text = "m=0.Input X1."
                    Exit Sub
                End If
                If n >= 4 Then
                    ' The residual sum of squares is divided by n - 3 degrees of freedom. Abs
                    ' keeps rounding from producing a negative root. At n = 3, stderr keeps the 0
                    ' set above.
                    stderr = System.Math.Pow((System.Math.Abs(sumY2sqrd - (b1 * sumX1timesY) - (b2 * sumX2timesY))) / (n - 3), 0.5)
                End If
                If sumY2sqrd <> 0 Then
                    ' The explained share of Y's total variation. A constant Y gives 0 instead of
                    ' dividing by zero.
                    MulCoefDeterm = ((b1 * sumX1timesY) + (b2 * sumX2timesY)) / sumY2sqrd
                Else
                    MulCoefDeterm = 0
                End If

                processnumber(Str(b1))
                m1text = stump
                processnumber(Str(b2))
                m2text = stump
                tapelist(rw) = " m1=" & m1text & " m2=" & m2text
                writeout()
                rw = rw + 1
                scrolopen()
                ' Marks that results are on the tape, so the next completed point overwrites them.
                nudge = 1
                processnumber(Str(a2))
                btext = stump
                processnumber(Str(stderr))
                stderrtext = stump
                tapelist(rw) = " b=" & btext & " std.er.=" & stderrtext
                writeout()
                rw = rw + 1
                scrolopen()
                processnumber(Str(MulCoefDeterm))
                coeftext = stump
                tapelist(rw) = " mult.coef.determ.=" & coeftext
                rw = rw + 1
                tapelist(rw) = ""
                writeout()
                rw = rw + 1
                scrolopen()
            End If

        End If
        operation = "Mreg" 'sets up the mult.regression functions
        equal.Focus()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Runs the linear fit the same way as the multiple one, with the caption alternating between X
    ''' and Y. nn rises by 0.5 per input, so n = Int(nn) is shared by each X and Y pair.
    ''' </summary>
    Private Sub regression_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles regression.Click

        fixdecimal_Click()

        If n > 1000 Then
            Exit Sub
        End If

        If Not Display.Text = "" Then
            If Display.Text = "input X" Or Display.Text = "input Y" Then 'keeps screen blank at start of input
                Exit Sub
            End If
            response = 0
            response = qualify(Display.Text)
            If response = 0 Then
                Display.Text = "Re-enter."
                operationexecute = 1
                decimalcount = 0
                Exit Sub
            End If


            'enter number into display if number is not = 0
            check100()
            If goeror = 2 Then
                operationexecute = 1
                decimalcount = 0
                Exit Sub
            End If
        End If


        If eror = 0 Then

            rgon = 1
            operation = "reg"
            If regression.Text = "Lreg" Then 'runs the displays in the linear regression mode
                Decimalplaces.Text = 4
                'execute at beginning

                regression.Text = "X"
                ' Starting nn at 0.5 makes the first X produce nn = 1, so n = 1. Its Y then gives
                ' 1.5, which still yields n = 1.
                nn = 0.5 : nudge = 0
                Display.Text = "input X"
                tapelist(rw) = "Least Squares Linear Fit"
                writeout()
                rw = rw + 1
                scrolopen()
                tapelist(rw) = "n       X       Y"
                writeout()
                rw = rw + 1
                scrolopen()
                tapelist(rw) = "---------------------"
                writeout()
                rw = rw + 1
                scrolopen()

                If replay = 1 Then  'redisplays replay data
                    For j = 1 To n1
                        tapelist(rw) = j & ".    " & Xinput(j) & ",   " & Yinput(j)
                        writeout()
                        rw = rw + 1
                        scrolopen()
                    Next j
                    ' The next X then yields n = n1 + 1, continuing after the replayed points.
                    nn = n1 + 0.5
                End If
                If replay = 1 Then
                    replay = 0
                    Exit Sub
                End If
                Exit Sub 'have the first input display
            End If

            nn = nn + 0.5
            n = Int(nn)
            n1 = n

            Call inputsupport()
            If regression.Text = "X" Then

                Xinput(n) = Display.Text
                regression.Text = "Y"
                goregression = 0
                Display.Text = "input Y"
                operationexecute = 1

            Else
                Yinput(n) = Display.Text
                regression.Text = "X"
                goregression = 1
                Display.Text = "input X"
                operationexecute = 1
                ' The results block is five rows long: m and b, std.er., coef.det., cor.coef. and
                ' a blank. Backing up five rows overwrites it.
                If nudge = 1 Then rw = rw - 5
                tapelist(rw) = n & ".    " & Xinput(n) & ",   " & Yinput(n)
                writeout()
                rw = rw + 1
                scrolopen()
            End If

            ' The slope needs two points, and results are refitted only after a Y.
            If n >= 2 And goregression = 1 Then 'figures from n=2
                sumXval = 0 : sumXsqrd = 0 : sumXtimesY = 0 : sumYval = 0 : sumYsqrd = 0

                For i = 1 To n
                    sumXtimesY = sumXtimesY + (CDbl(Xinput(i)) * CDbl(Yinput(i)))
                    sumXsqrd = sumXsqrd + System.Math.Pow(CDbl(Xinput(i)), 2)
                    sumYsqrd = sumYsqrd + System.Math.Pow(CDbl(Yinput(i)), 2)
                    sumXval = sumXval + CDbl(Xinput(i))
                    sumYval = sumYval + CDbl(Yinput(i))
                Next i
                xbar = sumXval / n
                ybar = sumYval / n
                Xbarsqrd = System.Math.Pow(xbar, 2)
                ' The denominator is the sum of squared X deviations, which is zero when every X
                ' is equal. The prompt then asks for another X.
                If sumXsqrd - (n * Xbarsqrd) <> 0 Then
                    b = ((sumXtimesY - (n * xbar * ybar)) / (sumXsqrd - (n * Xbarsqrd)))
                Else
                    Display.Text = "m=0.Input X."
                    Exit Sub
                End If

                ' The intercept makes the line pass through the point of means.
                a = ybar - (b * xbar)
                processnumber(Str(b))
                bb = stump
                processnumber(Str(a))
                aa = stump
                If sumYsqrd - (n * ybar ^ 2) <> 0 Then 'calculates coef of determination
                    ' Regression sum of squares over total sum of squares. Example: points (1,2)
                    ' and (2,4) give b = 2 and a = 0, so (0*6 + 2*10 - 2*9) / (20 - 18) = 1.
                    coefdeterm = (a * sumYval + b * sumXtimesY - n * ybar ^ 2) / (sumYsqrd - n * ybar ^ 2)
                Else
                    coefdeterm = 0
                End If
                coefdeterm2 = coefdeterm ' insures that all four values are filled in b4 answer appears
                If System.Math.Pow((sumXsqrd - n * xbar ^ 2) * (sumYsqrd - n * ybar ^ 2), 0.5) <> 0 Then 'calculates coef of correlation
                    ' The covariance term over the root of the product of the X and Y variation
                    ' terms. The same two points give 1 / sqrt(0.5*2) = 1.
                    corCOEF = (sumXtimesY - n * xbar * ybar) / System.Math.Pow((sumXsqrd - n * xbar ^ 2) * (sumYsqrd - n * ybar ^ 2), 0.5)
                Else
                    corCOEF = 0
                End If

                sumDevsY = 0 'sets the initial value of this counter
                For i = 1 To n
                    sumDevsY = sumDevsY + System.Math.Pow(CDbl(Yinput(i)) - ybar, 2) 'calculates delta Ys
                Next i
                If n >= 3 Then 'figures std. error from n=3
                    ' The residual sum of squares uses n - 2 degrees of freedom. Below three
                    ' points the row is left blank rather than showing standarderror.
                    standarderror = System.Math.Pow((System.Math.Abs((sumYsqrd - a * sumYval - b * sumXtimesY) / (n - 2))), 0.5)
                End If
                tapelist(rw) = "m= " & bb & "   b= " & aa
                writeout()
                rw = rw + 1
                scrolopen()
                nudge = 1
                processnumber(Str(standarderror))
                bb = stump
                If n >= 3 Then
                    tapelist(rw) = "std.er.= " & bb
                Else : tapelist(rw) = " "
                End If
                writeout()
                rw = rw + 1
                scrolopen()
                processnumber(Str(coefdeterm2))
                bb = stump
                tapelist(rw) = "coef.det.= " & bb
                writeout()
                rw = rw + 1
                scrolopen()
                processnumber(Str(corCOEF))
                bb = stump
                tapelist(rw) = "cor.coef.= " & bb
                rw = rw + 1
                tapelist(rw) = ""
                writeout()
                rw = rw + 1
                scrolopen()

                operation = "reg"
            End If

        End If
        functionsupport()
        equal.Focus()
        Exit Sub

    End Sub
	
	''' <summary>
	''' Fills the about dialog's labels and shows it modally. Focus returns to the equals button
	''' only after the dialog closes.
	''' </summary>
	Private Sub About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles About.Click

        aboutform3.Text = "Papertape Calculator 1.1 by Jordan Reed."
        'Show the about dialog
        aboutform3.Title.Text = "PAPERTAPE CALCULATOR 1.12."
        aboutform3.DescriptionLabel.Text = "This calculator is freeware. However, the continuing improvement of this software can be encouraged by sending $10.00 per copy in use to the author's PayPal account (www.PayPal.com) at jreed@papertape.example."
        aboutform3.lblDisclaimer.Text = "This software comes with no warranty of any kind. Us it at your own risk. It is not to be reverse engineered or modified in anyway. It may be freely distributed as is."
        aboutform3.lblVersion.Text = "by Jordan Reed.  (http://www.papertape.example)"
        aboutform3.ShowDialog()

        equal.Focus()
        Exit Sub


    End Sub
	

	''' <summary>
	''' Lowers Decimalplaces by one, wrapping from 0 to 15, so it stays within 0 to 15. The label
	''' reads "Currency" only at exactly 2.
	''' </summary>
	Private Sub chkcurdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcurdown.Click


        'subtracts 1 from checking accuracy, (ie to increase accuracy in checking for hitchs
        'the value is the number of digits accepted in the current version.
        Decimalplaces.Text = Str(Val(Decimalplaces.Text) - 1)
        ' Str leaves a leading space on non-negative numbers, and Val ignores it when the value is
        ' read back.
        If Val(Decimalplaces.Text) = -1 Then Decimalplaces.Text = "15"

        If Val(Decimalplaces.Text) = 2 Then
            Label4.Text = "Currency"
        Else
            Label4.Text = "    Real"
        End If

        equal.Focus()
        Exit Sub

    End Sub
	
    ''' <summary>
    ''' Raises Decimalplaces by one, wrapping from 15 to 0. It is the reverse of chkcurdown_Click
    ''' over the same 0 to 15 range.
    ''' </summary>
    Private Sub ChkCurrency_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkcurrency.Click
        'adds 1 to checking accuracy (ie make it less accurate)
        Decimalplaces.Text = Str(Val(Decimalplaces.Text) + 1)
        If Val(Decimalplaces.Text) = 16 Then Decimalplaces.Text = "0"

        If Val(Decimalplaces.Text) = 2 Then
            Label4.Text = "Currency"
        Else
            Label4.Text = "    Real"
        End If

        equal.Focus()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Loads the help document from the working directory into the instructions form and shows it
    ''' modally. If loading fails, the dialog is skipped and the display reports the missing file.
    ''' </summary>
    Public Sub Help_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles help.Click


        On Error GoTo nofile
        instruct1.RichTextBox1.LoadFile("Papertape Calculator Documentation.rtf")
        instruct1.ShowDialog()
        On Error GoTo 0

        equal.Focus()
        Exit Sub
nofile:
        Display.Text = "No help file."
        eror = 1

    End Sub

End Class
