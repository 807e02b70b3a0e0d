' Handles the calculator's one-operand function keys (square root, reciprocal and the
' trigonometric/hyperbolic key), the minus and times operator keys, and a menu item that opens a
' dialog. Each function handler follows the same path. It normalises the decimal, validates
' Display.Text through qualify and check100, and computes the result in place on the display.
' processnumber puts the result's text in stump, and a line describing the step is stored in
' tapelist(rw) before writeout, rw and scrolopen run. The handlers share class fields: eror,
' goeror, rgon, konstanttrap, memread and memset decide whether and how a step is logged. Inverse
' trig and hyperbolic functions are built from power series summed until adding a term no longer
' changes the Double result.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class Calculator
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the displayed value with its square root and logs it under the code "q". A negative
    ''' input shows "Error", sets eror and exits before MM, so the entry counters keep their values.
    ''' </summary>
    Private Sub squareroot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles squareroot.Click
        fixdecimal_Click()
        If operation = "i" Then Exit Sub 'entered i for statistics
        If scrll <> 0 Then
            scrll = -1
            mean_Click(mean, New System.EventArgs())
        End If
        response = 0
        ' qualify returns 0 for display text it will not accept. The handler then shows
        ' "Re-enter." and resets operationexecute and decimalcount the same way a finished step
        ' does.
        response = qualify(Display.Text)
        If response = 0 Then
            Display.Text = "Re-enter."
            operationexecute = 1
            decimalcount = 0
            Exit Sub
        End If
        ' check100 reports through goeror, and a value of 2 aborts with the same reset. A nonzero
        ' eror left from an earlier step stops the handler without touching any state.
        Call check100()
        If goeror = 2 Then
            operationexecute = 1
            decimalcount = 0
            Exit Sub
        End If
        If eror <> 0 Then Exit Sub
        ' oppar is 0 while a running total is active and 2 otherwise.
        If runningtotal = 1 Then
            oppar = 0
        Else
            oppar = 2
        End If
        If CDbl(Display.Text) < 0 Then
            Display.Text = "Error"
            ' With Option Strict Off, the string "false" is converted to the Boolean False here.
            ebox.Visible = "false"
            eror = 1
            Exit Sub
        End If
        ' runner keeps the operand text for the tape line before Display.Text is overwritten by
        ' the result.
        runner = Display.Text
        Display.Text = CStr(Math.Sqrt(CDbl(Display.Text)))
        ' processnumber leaves its form of the result in stump, which becomes the "(= …)" part of
        ' the tape line.
        Call processnumber(Display.Text)
        runner2 = stump
        ' When rgon is nonzero, nothing is written to the tape and rw stays where it was.
        If rgon <> 0 Then GoTo MM
        If konstanttrap = 0 Then
            If memread = 0 Then
                ' The tape line is the pending operator, the function code, the operand and the
                ' result. A memory recall inserts "(m n)" built from memset, and a constant
                ' operation gets a leading "K".
                tapelist(rw) = operation & "q  " & runner & "   (= " & runner2 & ")"
            Else
                memred = "  (m" & Str(memset) & ")"
                tapelist(rw) = operation & "q  " & runner & memred & "   (= " & runner2 & ")"
            End If
        Else
            tapelist(rw) = "K" & operation & "q  " & runner & "   (= " & runner2 & ")"
        End If
        writeout()
        ' rw is advanced only after writeout, so writeout sees the row that was just filled.
        rw = rw + 1
        Call scrolopen()
        preprint = 1
MM:
        ' Clears the digit-entry counters and the memory-recall flags that the tape line depended
        ' on. equalsign marks the display as a finished result.
        operationexecute = 1
        decimalcount = 0
        digitcount = 1
        memread = 0
        memred = ""
        equalsign = 1
        expbox()
        equal.Focus()
    End Sub
    ''' <summary>
    ''' Replaces the displayed value with 1/x and logs it under the code "v". Zero is rejected.
    ''' </summary>
    Private Sub inverse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles inverse.Click
        fixdecimal_Click()
        If operation = "i" Then Exit Sub 'entered i for statistics
        If scrll <> 0 Then
            scrll = -1
            mean_Click(mean, New System.EventArgs())
        End If
        response = 0
10:
        response = qualify(Display.Text)
        If response = 0 Then
            Display.Text = "Re-enter."
            operationexecute = 1
            decimalcount = 0
            Exit Sub
        End If
        Call check100()
        If goeror = 2 Then
            operationexecute = 1
            decimalcount = 0
            Exit Sub
        End If
        ' An error already pending skips straight to FF, which only moves focus.
        If eror <> 0 Then GoTo FF
        If runningtotal = 1 Then
            oppar = 0
        Else
            oppar = 2
        End If
        ' A zero input jumps to UU. That skips equalsign and expbox, but the digit counters and
        ' memory flags are still reset.
        If CDbl(Display.Text) = 0 Then
            Display.Text = "Error"
            ebox.Visible = "false"
            eror = 1
            GoTo UU
        End If
        runner = Display.Text
        Dim d As Double
        ' Str, unlike CStr, puts a leading space before a positive result.
        d = CDbl(Display.Text)
        Display.Text = Str(1 / d)
        'necesssary to combat subsequent variations in the level of trunication when quotation marks are placed around the number
        Call processnumber(Display.Text)
        runner2 = stump
        If rgon <> 0 Then GoTo TT
        If konstanttrap = 0 Then
            If memread = 0 Then
                tapelist(rw) = operation & "v  " & runner & "   (= " & runner2 & ")"
            Else
                memred = "  (m" & Str(memset) & ")"
                tapelist(rw) = operation & "v  " & runner & memred & "   (= " & runner2 & ")"
            End If
        Else
            tapelist(rw) = "K" & operation & "v  " & runner & "   (= " & runner2 & ")"
        End If
        Call writeout()
        rw = rw + 1
        Call scrolopen()
        preprint = 1
' TT is reached both after logging and when rgon suppresses the tape line.
TT:
        equalsign = 1
        expbox()
UU:
        operationexecute = 1
        decimalcount = 0
        digitcount = 1
        memread = 0
        memred = ""
FF:
        equal.Focus()
    End Sub
    ''' <summary>
    ''' Sets opp to 2 for subtraction. When runningtotal is 1 and directed is 0, director runs and
    ''' the pending operation becomes "-". directed is then cleared, so the next operator key takes
    ''' this same branch; otherwise allfunck_Click handles the key.
    ''' </summary>
    Private Sub minus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles minus.Click
        If operation = "i" Then Exit Sub 'entered i for statistics
        opp = 2
        If scrll <> 0 Then
            scrll = -1
            mean_Click(mean, New System.EventArgs())
        End If
        If directed = 0 And runningtotal = 1 Then
            Call director()
            operation = "-"
            directed = 0
            Exit Sub
        End If
        Call allfunck_Click()
    End Sub
    ''' <summary>
    ''' The Popup event forwards to the click handler, so both show the same dialog.
    ''' </summary>
    Sub Advert_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Advert.Popup
        Advert_Click(eventSender, eventArgs)
    End Sub
    ''' <summary>
    ''' Fills the labels on helpbox1 with review quotations and their attributions, shows it
    ''' modally, then returns focus to the equals key.
    ''' </summary>
    Sub Advert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Advert.Click

        helpbox1.sacks.Text = "It is challenging to combine a novel with ´lectures´ and Linwood does so ingeniously in GALEN´S LECTURES. It is certainly very readable."
        helpbox1.Sacks2.Text = "-- Oliver Sacks, M.D., Author of AWAKENINGS, THE MAN WHO MISTOOK HIS WIFE FOR A HAT and UNCLE TUNGSTEN."
        helpbox1.Hoffmann.Text = "The chemistry within the lectures is beautifully done. The chemistry outside of the lectures is excellent. The lectures and the remainder of the narrative are in a symbiotic relationship.  Galen is a well worked through and believable character."
        helpbox1.Hoffmann2.Text = "-- Dr. Roald Hoffmann, Frank H. T. Rhodes Professor of Humane Letters at Cornell University and 1981 Nobel Laureate."
        helpbox1.Volk.Text = "A well crafted story for those with an interest in chemistry. A unique and recommended narrative."
        helpbox1.Volk2.Text = "-- Dana Pirelli, Midwest Book Review"
        helpbox1.Robbins.Text = "A compelling story. I really enjoyed it very much."
        helpbox1.Robbins2.Text = "-- Martin Ashcombe, Editor, Perseus Books."
        helpbox1.ShowDialog()
        equal.Focus()
        Exit Sub

	End Sub
    ''' <summary>
    ''' Same flow as minus_Click, with opp = 3 and pending operation "*".
    ''' </summary>
    Private Sub times_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles times.Click
        If operation = "i" Then Exit Sub 'entered i for statistics
        opp = 3
        If scrll <> 0 Then
            scrll = -1
            mean_Click(mean, New System.EventArgs())
        End If
        If directed = 0 And runningtotal = 1 Then
            Call director()
            operation = "*"
            directed = 0
            Exit Sub
        End If
        Call allfunck_Click()
    End Sub
    ''' <summary>
    ''' Applies the function named in trigfunction.Text to the display. Circular functions take
    ''' degrees, inverse circular functions return degrees, and hyperbolic functions use plain
    ''' numbers in both directions.
    ''' </summary>
    Private Sub trigfunction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles trigfunction.Click
        fixdecimal_Click()
        response = 0
        response = qualify(Display.Text)
        If response = 0 Then
            Display.Text = "Re-enter."
            operationexecute = 1
            decimalcount = 0
            Exit Sub
        End If
30:     Call check100()
        If goeror = 2 Then
            operationexecute = 1
            decimalcount = 0
            Exit Sub
        End If
        If eror <> 0 Then GoTo JJJ
        runner = Display.Text
        ' Only these six functions convert their input from degrees to radians. For example, 30
        ' becomes 0.5236 and sin then gives 0.5. degree holds "°" so the tape shows the operand as
        ' an angle.
        If trigfunction.Text = "cos" Or trigfunction.Text = "sin" Or trigfunction.Text = "tan" Or trigfunction.Text = "cot" Or trigfunction.Text = "sec" Or trigfunction.Text = "csc" Then
            Display.Text = CStr(CDbl(Display.Text) * Math.PI / 180)
            degree = "°"
        End If
        Select Case trigfunction.Text
            Case "cos"
                Display.Text = CStr(Math.Cos(CDbl(Display.Text)))
            Case "sin"
                Display.Text = CStr(Math.Sin(CDbl(Display.Text)))
            Case "tan"
                Display.Text = CStr(Math.Tan(CDbl(Display.Text)))
            Case "cos-1"
                ' The series below is run only for |u| < 1, so ±1 is rejected too. This Exit Sub
                ' bypasses the reset at JJJ and leaves eror set.
                If (CDbl(Display.Text) ^ 2) >= 1 Then
                    Display.Text = "value^2 > 1"
                    eror = 1
                    Exit Sub
                End If
                u = CDbl(Display.Text)
                triganswer = u
                i = 3
                v = 2
                ' Sums arcsin u = u + (1/2)u^3/3 + (3/8)u^5/5 …, stopping when a term no longer
                ' changes the Double. v starts at 2, outside the accepted range, so the first pass
                ' always runs.
                Do While v <> triganswer
                    v = triganswer
                    'calculate factorial (i - 1)
                    nxtvariable = 1
                    ' Dividing by even j and multiplying by odd j gives the ratio of odd to even
                    ' products. For i = 5 the steps are 1/4, then ×3, /2, ×1, giving 3/8.
                    For j = i - 1 To 1 Step -1
                        If (j / 2) = Int(j / 2) Then
                            nxtvariable = nxtvariable / j
                        Else
                            nxtvariable = nxtvariable * j
                        End If
                    Next j
                    triganswer = triganswer + nxtvariable * (u ^ i / i)
                    i = i + 2
                Loop
                Display.Text = Str(triganswer)
                ' arccos is taken as 90° minus arcsin in degrees. For u = 0.5, arcsin gives 30°,
                ' so the result is 60°.
                Display.Text = CStr(90 - (CDbl(Display.Text) * 180) / Math.PI)
                ' degback = 1 sends the result through dpforrunner and adds a degree sign on the
                ' tape.
                degback = 1
            Case "sin-1"
                ' Same range check and series as cos-1, but the arcsin result goes to degrees
                ' directly.
                If (CDbl(Display.Text) ^ 2) >= 1 Then
                    Display.Text = "value^2 > 1"
                    eror = 1
                    Exit Sub
                End If
                u = CDbl(Display.Text)
                triganswer = u
                i = 3
                v = 2
                Do While v <> triganswer
                    v = triganswer
                    'calculate factorial (i - 1)
                    nxtvariable = 1
                    For j = i - 1 To 1 Step -1
                        If (j / 2) = Int(j / 2) Then
                            nxtvariable = nxtvariable / j
                        Else
                            nxtvariable = nxtvariable * j
                        End If
                    Next j
                    triganswer = triganswer + nxtvariable * (u ^ i / i)
                    i = i + 2
                Loop
                Display.Text = Str(triganswer)
                Display.Text = CStr((CDbl(Display.Text) * 180) / Math.PI)
                degback = 1
            Case "tan-1"
                ' Only u = ±1 is rejected; larger magnitudes use the asymptotic branch below.
                If (CDbl(Display.Text) ^ 2) = 1 Then
                    Display.Text = "value^2 = 1"
                    eror = 1
                    Exit Sub
                End If
                ' For |u| < 1, sums u − u^3/3 + u^5/5 …. k is even on the first term, so the first
                ' correction is subtracted and the signs then alternate. For u = 0.5 this gives
                ' 0.4636 rad, or 26.57°.
                If (CDbl(Display.Text) ^ 2) < 1 Then
                    u = CDbl(Display.Text)
                    triganswer = u
                    i = 3
                    k = 2
                    v = 2
                    Do While v <> triganswer
                        v = triganswer
                        nxtvariable = 1
                        If (k / 2) = Int(k / 2) Then
                            nxtvariable = -1 * nxtvariable
                        End If
                        triganswer = triganswer + nxtvariable * (u ^ i) / i
                        i = i + 2
                        k = k + 1
                    Loop
                    Display.Text = Str(triganswer)
                    Display.Text = CStr((CDbl(Display.Text) * 180) / Math.PI)
                    degback = 1
                Else 'Note that tan-1 has been insulated from most calculator-user error
                    u = CDbl(Display.Text)
                    ' Starts from pi/2, with the sign of u, and adds −1/u + 1/(3u^3) − 1/(5u^5) ….
                    ' For u = 2: 1.5708 − 0.5 + 0.0417 − 0.0063 … gives 1.1071 rad, or 63.43°.
                    triganswer = Math.Sign(u) * 1.5707963267948966
                    i = 1
                    k = 2
                    v = 0.5
                    Do While v <> triganswer
                        v = triganswer
                        nxtvariable = 1
                        If (k / 2) = Int(k / 2) Then
                            nxtvariable = -1 * nxtvariable
                        End If
                        triganswer = triganswer + nxtvariable * (1 / (i * u ^ i))
                        i = i + 2
                        k = k + 1
                    Loop
                    Display.Text = Str(triganswer)
                    Display.Text = CStr((CDbl(Display.Text) * 180) / Math.PI)
                    degback = 1
                End If
            Case "sec"
                ' sec, csc and cot are the reciprocals of cos, sin and tan of the radian value,
                ' taken by raising to −1.
                Display.Text = CStr(Math.Cos(CDbl(Display.Text)) ^ (-1))
            Case "csc"
                Display.Text = CStr(Math.Sin(CDbl(Display.Text)) ^ (-1))
            Case "cot"
                Display.Text = CStr(Math.Tan(CDbl(Display.Text)) ^ (-1))
            Case "cosh"
                ' The hyperbolic functions are built from exponentials with no angle conversion.
                ' For example, cosh 1 = (2.7183 + 0.3679)/2 = 1.5431.
                Display.Text = CStr((Math.Exp(CDbl(Display.Text)) + Math.Exp(-1 * CDbl(Display.Text))) / 2)
            Case "sinh"
                Display.Text = CStr((Math.Exp(CDbl(Display.Text)) - Math.Exp(-1 * CDbl(Display.Text))) / 2)
            Case "tanh"
                Display.Text = CStr((Math.Exp(CDbl(Display.Text)) - Math.Exp(-1 * CDbl(Display.Text))) / (Math.Exp(CDbl(Display.Text)) + Math.Exp(-1 * CDbl(Display.Text))))
            Case "csh-1"
                ' Inputs of 1 or less are rejected. Otherwise the result is ln(2u) minus 1/(4u^2),
                ' 3/(32u^4) …, with the coefficient built over j = i down to 1. For u = 2: 1.3863
                ' − 0.0625 − 0.0059 … ≈ 1.3170.
                If CDbl(Display.Text) <= 1 Then
                    Display.Text = "value < 1"
                    eror = 1
                    Exit Sub
                End If
                u = CDbl(Display.Text)
                triganswer = Math.Log(2 * u)
                i = 2
                v = 0.5
                Do While v <> triganswer
                    v = triganswer
                    'calculate factorial (i)
                    nxtvariable = 1
                    For j = i To 1 Step -1
                        If (j / 2) = Int(j / 2) Then
                            nxtvariable = nxtvariable / j
                        Else
                            nxtvariable = nxtvariable * j
                        End If
                    Next j
                    triganswer = triganswer - nxtvariable * (1 / (i * u ^ i))
                    i = i + 2

                Loop
                Display.Text = Str(triganswer)
            Case "snh-1"
                ' Only ±1 is rejected here; each side of it has its own series below.
                If (CDbl(Display.Text) ^ 2) = 1 Then
                    Display.Text = "value^2 = 1"
                    eror = 1
                    Exit Sub
                End If
                If (CDbl(Display.Text) ^ 2) < 1 Then
                    ' For |u| < 1, uses u − (1/2)u^3/3 + (3/8)u^5/5 …, the arcsin coefficients
                    ' with alternating sign. u = 0.5 gives about 0.4812.
                    u = CDbl(Display.Text)
                    triganswer = u
                    i = 3
                    k = 2
                    v = 2
                    Do While v <> triganswer
                        v = triganswer
                        'calculate factorial (i - 1)
                        nxtvariable = 1
                        For j = i - 1 To 1 Step -1
                            If (j / 2) = Int(j / 2) Then
                                nxtvariable = nxtvariable / j
                            Else
                                nxtvariable = nxtvariable * j
                            End If
                        Next j
                        If (k / 2) = Int(k / 2) Then
                            nxtvariable = -1 * nxtvariable
                        End If
                        triganswer = triganswer + nxtvariable * (u ^ i / i)
                        i = i + 2
                        k = k + 1
                    Loop
                    Display.Text = Str(triganswer)
                Else
                    u = Math.Abs(CDbl(Display.Text))
                    ' ln(2u) + 1/(4u^2) − 3/(32u^4) …; k starts at 3, so the first correction is
                    ' added. For u = 2: 1.3863 + 0.0625 − 0.0059 … gives 1.4436. The series is
                    ' taken for |u|, and the sign put back after it.
                    triganswer = Math.Log(2 * u)
                    i = 2
                    k = 3
                    v = 0.5
                    Do While v <> triganswer
                        v = triganswer
                        'calculate factorial (i)
                        nxtvariable = 1
                        For j = i To 1 Step -1
                            If (j / 2) = Int(j / 2) Then
                                nxtvariable = nxtvariable / j
                            Else
                                nxtvariable = nxtvariable * j
                            End If
                        Next j
                        If (k / 2) = Int(k / 2) Then
                            nxtvariable = -1 * nxtvariable
                        End If
                        triganswer = triganswer + nxtvariable * (1 / (i * u ^ i))
                        i = i + 2
                        k = k + 1
                    Loop
                    Display.Text = Str(Math.Sign(CDbl(Display.Text)) * triganswer)
                End If
            Case "tnh-1"
                ' Rejects |u| ≥ 1, then sums u + u^3/3 + u^5/5 …. Starting from 0 with i = 1, the
                ' first pass adds u itself. u = 0.5 gives 0.5493.
                If (CDbl(Display.Text) ^ 2) >= 1 Then
                    Display.Text = "value^2 > 1"
                    eror = 1
                    Exit Sub
                End If
                triganswer = 0
                u = CDbl(Display.Text)
                i = 1
                v = 2
                Do While v <> triganswer
                    v = triganswer
                    triganswer = triganswer + (u ^ i / i)
                    i = i + 2
                Loop
                Display.Text = Str(triganswer)
        End Select
20:     If degback = 0 Then
            ' Results that are not angles go through processnumber, as in the other function keys.
            Call processnumber(Display.Text)
            runner2 = stump
        Else
            ' For angle results, dpforrunner sets runnervalue. Values above 100000 and below
            ' 1E+15, or nonzero values under 0.001 in magnitude, are taken from savver after
            ' formator runs. For example, 0.0005 uses savver while 45 uses runnervalue.
            Call dpforrunner(Display.Text)
            DT = CDbl(runnervalue)
            If (DT > 100000 And DT < 1E+15) Or (Math.Abs(DT) > 0 And Math.Abs(DT) < 1E-03) Then
                Call formator()
                runner2 = savver & "°"
            Else
                runner2 = runnervalue & "°"
            End If
            ' degback is cleared here, so only the current result is marked as an angle.
            degback = 0
        End If
        If rgon <> 0 Then GoTo JJJ
        If konstanttrap = 0 Then
            If memread = 0 Then
                tapelist(rw) = operation & trigfunction.Text & " " & runner & degree & "   (= " & runner2 & ")"
            Else
                memred = "  (m" & Str(memset) & ")"
                tapelist(rw) = operation & trigfunction.Text & " " & runner & degree & memred & "   (= " & runner2 & ")"
            End If
        Else
            tapelist(rw) = "K" & operation & trigfunction.Text & " " & runner & degree & "   (= " & runner2 & ")"
        End If
        ' A nonempty store replaces trigfunction.Text after the tape line has used the current
        ' name, and store is then emptied.
        If store <> "" Then trigfunction.Text = store
        store = ""
        Call writeout()
        rw = rw + 1
        Call scrolopen()
        preprint = 1
' Besides the usual entry reset, this clears degree, runner and runner2, so the next trig key
' starts without a leftover degree sign or operand.
JJJ:
        operationexecute = 1
        decimalcount = 0
        digitcount = 1
        degree = ""
        runner = ""
        runner2 = ""
        memread = 0
        memred = ""
        expbox()
        equal.Focus()
    End Sub
End Class
