' Converts or squares the number on the calculator display, and lets the user choose which
' conversion or trig function the selector buttons show. The Conversion click checks the display
' with qualify and check100, then runs the case named by the Conversion_Renamed caption. It
' formats the result through processnumber and copies stump into runner2. When rgon is 0 it adds a
' tape line through writeout and scrolopen. The forward and reverse buttons step that caption
' through a fixed ring of names, and the trig buttons do the same for trigfunction, so each
' caption must match a Case label exactly. X2function follows the same check, format and tape
' steps, and every handler shares form fields such as rw, memread and operationexecute.
Option Strict Off
Option Explicit On
Partial Public Class Calculator
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Input is rejected in two ways: qualify returning 0 shows "Re-enter.", and check100 setting
	''' goeror to 2 stops quietly. Both set operationexecute and clear decimalcount. A nonzero eror
	''' skips the conversion and the tape, but the reset code at "after" still runs.
	''' </summary>
	Private Sub Conversion_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Conversion_Renamed.Click
        fixdecimal_Click()
        response = 0
        response = qualify(Display.Text)
        If response = 0 Then
            Display.Text = "Re-enter."
            operationexecute = 1
            decimalcount = 0
            Exit Sub
        End If
        check100()
        If goeror = 2 Then
            operationexecute = 1
            decimalcount = 0
            Exit Sub
        End If
        If eror <> 0 Then GoTo after
        ' runner keeps the original input text for the tape line, because Display.Text is
        ' overwritten below.
        runner = Display.Text
        ' Each case reads Display.Text as a number through the implicit conversion that Option
        ' Strict Off allows, then writes the result back as text. A caption with no matching case
        ' leaves the display unchanged.
        Select Case Conversion_Renamed.Text
            Case "log"
                ' Base-10 log by change of base: for 100, 4.605 / 2.303 gives 2.
                Display.Text = Math.Log(Display.Text) / Math.Log(10)
            Case "ln"
                Display.Text = Math.Log(Display.Text)
            Case "10^"
                Display.Text = System.Math.Pow(10, Display.Text)
            Case "e^"
                Display.Text = System.Math.Pow(2.71828182845905, Display.Text)
            Case "°F>C"
                ' degree records the input unit so the tape shows the source value with it. For
                ' example, 212 gives (5/9) * 180 = 100.
                Display.Text = (5 / 9) * (Display.Text - 32)
                degree = "°F"
            Case "°C>F"
                Display.Text = 1.8 * Display.Text + 32
                degree = "°C"
            Case "n!"
                ' The input is first cut to a whole number with Int, and 0 gives 1. For 5 the loop
                ' multiplies 1*2*3*4*5 = 120. For a negative input the loop does not run, so jfact
                ' stays 1. Str adds a leading space to non-negative results.
                Display.Text = Int(Display.Text)
                If Display.Text = 0 Then
                    Display.Text = 1
                Else
                    jfact = 1
                    For i = 1 To Display.Text
                        jfact = jfact * i
                    Next
                    Display.Text = Str(jfact)
                End If
            Case "'>m"
                ' 3.280833333 is used as feet per metre, so 10 feet gives about 3.048 metres.
                Display.Text = Display.Text / 3.280833333
            Case "m>'"
                Display.Text = Display.Text * 3.280833333
            Case "l>q"
                Display.Text = Display.Text * 1.05671
            Case "q>l"
                Display.Text = Display.Text / 1.05671
            Case "k>p"
                Display.Text = Display.Text * 2.204622341
            Case "p>k"
                Display.Text = Display.Text / 2.204622341
            Case "°>r"
                ' Degrees to radians: 180 gives π, and the next case reverses it.
                Display.Text = Display.Text * System.Math.PI / 180
            Case "r>°"
                Display.Text = Display.Text / (System.Math.PI / 180)
            Case "dms"
                '= degrees
                degrees = Fix(Display.Text)
                fractionaldegrees = Display.Text - degrees
                ' = minutes
                minutes = Fix(fractionaldegrees * 60)
                fractionalminutes = fractionaldegrees * 60 - minutes
                ' iii works as a first-use flag: Decimalplaces is forced to 2 only the first time,
                ' and later runs keep whatever it holds.
                If iii = 0 Then
                    Decimalplaces.Text = 2
                    iii = 1
                End If
                ' Rounding to Decimalplaces can give exactly 60. For example, 59.996 rounded to 2
                ' places is 60, which the carry lines below handle.
                seconds = System.Math.Round(fractionalminutes * 60, CInt(Decimalplaces.Text))
                fractionalseconds = fractionalminutes * 60 - seconds
                ' Seconds that round up to 60 carry into the minutes, and 60 minutes into the degrees.
                If System.Math.Abs(seconds) = 60 Then minutes = minutes + seconds / 60 : seconds = 0
                If System.Math.Abs(minutes) = 60 Then degrees = degrees + minutes / 60 : minutes = 0
            Case "J>c"
                Display.Text = Display.Text * 0.2389
            Case "c>J"
                Display.Text = Display.Text / 0.2389
            Case "a>P"
                Display.Text = Display.Text * 101325
            Case "P>a"
                Display.Text = Display.Text / 101325
        End Select
        ' processnumber formats the result, and runner2 takes stump for the "(= ...)" part of the
        ' tape line.
        processnumber(Display.Text)
        runner2 = stump
        ' For the temperature and dms cases the caption is parked in store and blanked, so the
        ' tape line leaves it out. The unit goes on runner2 instead, giving a line such as "212°F
        ' (= 100°C)".
        If Conversion_Renamed.Text = "°F>C" Then
            runner2 = runner2 & "°C"
            store = Conversion_Renamed.Text
            Conversion_Renamed.Text = ""
        End If
        If Conversion_Renamed.Text = "°C>F" Then
            runner2 = runner2 & "°F"
            store = Conversion_Renamed.Text
            Conversion_Renamed.Text = ""
        End If
        If Conversion_Renamed.Text = "dms" Then
            ' dms replaces the formatted display value with a degrees-minutes-seconds string such
            ' as 30°30'45''. degree becomes "°" so the input shows as 30.5125°.
            runner2 = CStr(degrees) & "°" & CStr(minutes) & "'" & CStr(seconds) & "''"
            store = Conversion_Renamed.Text
            Conversion_Renamed.Text = ""
            degree = "°"
        End If
        ' A tape line is written only while rgon is 0. It gets a "K" prefix when konstanttrap is
        ' nonzero, or a memory tag built from memset when memread is set. rw then moves to the
        ' next tape slot.
        If rgon = 0 Then
            If konstanttrap = 0 Then
                If memread = 0 Then
                    tapelist(rw) = operation & Conversion_Renamed.Text & " " & runner & degree & "   (= " & runner2 & ")"
                Else
                    memred = "  (m" & Str(memset) & ")"
                    tapelist(rw) = operation & Conversion_Renamed.Text & " " & runner & degree & memred & "   (= " & runner2 & ")"
                End If
            Else
                tapelist(rw) = "K" & operation & Conversion_Renamed.Text & " " & runner & degree & "   (= " & runner2 & ")"
            End If
            writeout()
            rw = rw + 1
            scrolopen()
            preprint = 1
        End If
        ' This must run after the tape line is built, whether or not rgon let it be written.
        ' Otherwise the button keeps an empty caption.
        If store <> "" Then Conversion_Renamed.Text = store
        store = ""
' Reached both normally and from the eror jump. It clears the per-entry state so the next keypress
' starts a new number.
after: 
        operationexecute = 1
        decimalcount = 0
        degree = ""
        runner = ""
        runner2 = ""
        digitcount = 1
        memread = 0
        memred = ""
        expbox()
        equal.Focus()

    End Sub
	
    ''' <summary>
    ''' Moves the caption to a neighbouring conversion name, with log wrapping to dms. A caption not
    ''' listed here is left as it is.
    ''' </summary>
    Private Sub conversionreverse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles conversionreverse.Click
        Select Case Conversion_Renamed.Text
            Case "log"
                Conversion_Renamed.Text = "dms"
            Case "ln"
                Conversion_Renamed.Text = "log"
            Case "10^"
                Conversion_Renamed.Text = "ln"
            Case "e^"
                Conversion_Renamed.Text = "10^"
            Case "n!"
                Conversion_Renamed.Text = "e^"
            Case "°F>C"
                Conversion_Renamed.Text = "n!"
            Case "°C>F"
                Conversion_Renamed.Text = "°F>C"
            Case "'>m"
                Conversion_Renamed.Text = "°C>F"
            Case "m>'"
                Conversion_Renamed.Text = "'>m"
            Case "l>q"
                Conversion_Renamed.Text = "m>'"
            Case "q>l"
                Conversion_Renamed.Text = "l>q"
            Case "k>p"
                Conversion_Renamed.Text = "q>l"
            Case "p>k"
                Conversion_Renamed.Text = "k>p"
            Case "°>r"
                Conversion_Renamed.Text = "p>k"
            Case "r>°"
                Conversion_Renamed.Text = "°>r"
            Case "J>c"
                Conversion_Renamed.Text = "r>°"
            Case "c>J"
                Conversion_Renamed.Text = "J>c"
            Case "a>P"
                Conversion_Renamed.Text = "c>J"
            Case "P>a"
                Conversion_Renamed.Text = "a>P"
            Case "dms"
                Conversion_Renamed.Text = "P>a"
        End Select
        equal.Focus()
    End Sub
	
    ''' <summary>
    ''' Advances the caption one step, with dms wrapping back to log. The names must match the Case
    ''' labels in Conversion_Renamed_Click for the conversion to run.
    ''' </summary>
    Private Sub ConversionAdv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ConversionAdv.Click
        Select Case Conversion_Renamed.Text
            Case "log"
                Conversion_Renamed.Text = "ln"
            Case "ln"
                Conversion_Renamed.Text = "10^"
            Case "10^"
                Conversion_Renamed.Text = "e^"
            Case "e^"
                Conversion_Renamed.Text = "n!"
            Case "n!"
                Conversion_Renamed.Text = "°F>C"
            Case "°F>C"
                Conversion_Renamed.Text = "°C>F"
            Case "°C>F"
                Conversion_Renamed.Text = "'>m"
            Case "'>m"
                Conversion_Renamed.Text = "m>'"
            Case "m>'"
                Conversion_Renamed.Text = "l>q"
            Case "l>q"
                Conversion_Renamed.Text = "q>l"
            Case "q>l"
                Conversion_Renamed.Text = "k>p"
            Case "k>p"
                Conversion_Renamed.Text = "p>k"
            Case "p>k"
                Conversion_Renamed.Text = "°>r"
            Case "°>r"
                Conversion_Renamed.Text = "r>°"
            Case "r>°"
                Conversion_Renamed.Text = "c>J"
            Case "c>J"
                Conversion_Renamed.Text = "J>c"
            Case "J>c"
                Conversion_Renamed.Text = "a>P"
            Case "a>P"
                Conversion_Renamed.Text = "P>a"
            Case "P>a"
                Conversion_Renamed.Text = "dms"
            Case "dms"
                Conversion_Renamed.Text = "log"
        End Select
        equal.Focus()
    End Sub
	
	''' <summary>
	''' Steps trigfunction back one place in the same fifteen-name ring that trigonometry_Click
	''' walks forward, with cos wrapping to cot.
	''' </summary>
	Private Sub trigback_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles trigback.Click
		Select Case trigfunction.Text
			Case "cos"
                trigfunction.Text = "cot"
            Case "sin"
                trigfunction.Text = "cos"
            Case "tan"
                trigfunction.Text = "sin"
            Case "cos-1"
                trigfunction.Text = "tan"
            Case "sin-1"
                trigfunction.Text = "cos-1"
            Case "tan-1"
                trigfunction.Text = "sin-1"
            Case "cosh"
                trigfunction.Text = "tan-1"
            Case "sinh"
                trigfunction.Text = "cosh"
            Case "tanh"
                trigfunction.Text = "sinh"
            Case "csh-1"
                trigfunction.Text = "tanh"
            Case "snh-1"
                trigfunction.Text = "csh-1"
            Case "tnh-1"
                trigfunction.Text = "snh-1"
            Case "sec"
                trigfunction.Text = "tnh-1"
            Case "csc"
                trigfunction.Text = "sec"
            Case "cot"
                trigfunction.Text = "csc"
		End Select
		equal.Focus()
	End Sub
	
	''' <summary>
	''' Steps trigfunction forward one place, with cot wrapping to cos. trigback_Click undoes each
	''' step exactly.
	''' </summary>
	Private Sub trigonometry_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles trigonometry.Click
		Select Case trigfunction.Text
			Case "cos"
                trigfunction.Text = "sin"
            Case "sin"
                trigfunction.Text = "tan"
            Case "tan"
                trigfunction.Text = "cos-1"
            Case "cos-1"
                trigfunction.Text = "sin-1"
            Case "sin-1"
                trigfunction.Text = "tan-1"
            Case "tan-1"
                trigfunction.Text = "cosh"
            Case "cosh"
                trigfunction.Text = "sinh"
            Case "sinh"
                trigfunction.Text = "tanh"
            Case "tanh"
                trigfunction.Text = "csh-1"
            Case "csh-1"
                trigfunction.Text = "snh-1"
            Case "snh-1"
                trigfunction.Text = "tnh-1"
            Case "tnh-1"
                trigfunction.Text = "sec"
            Case "sec"
                trigfunction.Text = "csc"
            Case "csc"
                trigfunction.Text = "cot"
            Case "cot"
                trigfunction.Text = "cos"
		End Select
		equal.Focus()
	End Sub
	
    Private Sub X2function_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles X2function.Click
        fixdecimal_Click()
        ' If scrll is nonzero, it is set to -1 and mean_Click runs before the display is checked.
        If operation = "i" Then Exit Sub 'No sense.
        If scrll <> 0 Then
            scrll = -1
            mean_Click(mean, New System.EventArgs())
        End If
        response = 0
        response = qualify(Display.Text)
        If response = 0 Then
            Display.Text = "Re-enter."
            operationexecute = 1
            decimalcount = 0
            Exit Sub
        End If
        check100()
        If goeror = 2 Then
            operationexecute = 1
            decimalcount = 0
            Exit Sub
        End If
        If eror <> 0 Then
            equal.Focus()
            Exit Sub
        End If
        ' oppar is set to 0 when runningtotal is 1 and to 2 otherwise. It is not read in this
        ' handler.
        If runningtotal = 1 Then
            oppar = 0
        Else
            oppar = 2
        End If
        runner = Display.Text
        ' Squares the display, so 12 becomes 144. The tape line marks it with "d", as in "d  12
        ' (= 144)", after any pending operation text.
        Display.Text = System.Math.Pow(Display.Text, 2)
        processnumber(Display.Text)
        runner2 = stump
        
        If rgon = 0 Then
            If konstanttrap = 0 Then
                If memread = 0 Then
                    tapelist(rw) = operation & "d  " & runner & "   (= " & runner2 & ")"
                Else
                    memred = "  (m" & Str(memset) & ")"
                    tapelist(rw) = operation & "d  " & runner & memred & "   (= " & runner2 & ")"
                End If
            Else
                tapelist(rw) = "K" & operation & "d  " & runner & "   (= " & runner2 & ")"
            End If
            writeout()
            rw = rw + 1
            scrolopen()
            preprint = 1
        End If
        ' Unlike the conversion handler, this one sets equalsign to 1 and leaves runner and
        ' runner2 as they are.
        memread = 0
        memred = ""
        operationexecute = 1
        decimalcount = 0
        digitcount = 1
        equalsign = 1
        expbox()
        equal.Focus()
    End Sub
End Class
