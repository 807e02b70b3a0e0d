Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Calculator
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Adds or subtracts the display value to the first number inside the current memory register
	''' text and keeps any label around it. Example: register "rent 120 due", display "30", "add"
	''' gives "rent 150 due". Any addorsub other than "add" or "sub" changes nothing.
	''' </summary>
	Private Sub disnummemstng(ByVal addorsub As Object)
		' insert incoming buffer number in memory into memory variable
		Dim ll, m, m1, m5, m6, ot As Integer
		Dim v As Double
		
		ll = Len(memory(memset)) ' length of memory
		m1 = 0 ' step counter used in check for no number in memory
		m = 0
		m5 = 0
		For i = 1 To ll
			If m1 = 1 Then ' if already found number will execute following code until number read
				If VB.IsNumeric(VB.Mid(memory(memset), i, 1)) Or VB.Mid(memory(memset), i, 1) = "." Or VB.Mid(memory(memset), i, 1) = "E" Or VB.Mid(memory(memset), i, 1) = "+" Or VB.Mid(memory(memset), i, 1) = "-" Then
					' A second decimal point ends the number, so "1.2.3" is read as "1.2".
					If VB.Mid(memory(memset), i, 1) = "." Then If m5 = 0 Then m5 = 1 Else m6 = i - 1 : m1 = 2
				Else
					m6 = i - 1
					m1 = 2
				End If
			End If
			If m1 = 0 Then ' if no number in memory found 
				If VB.IsNumeric(VB.Mid(memory(memset), i, 1)) Then m = i : m1 = 1 ' starting location of number in memory computed
			End If
		Next i
		If m1 = 0 Then ' no number in memory
			' With no digits in the register, no arithmetic is done. "add" appends the display
			' after the text and "sub" puts it in front.
			If addorsub = "add" Then memory(memset) = memory(memset) + " " + VB.Trim(Display.Text) ' no number case
			If addorsub = "sub" Then memory(memset) = VB.Trim(Display.Text) + " " + memory(memset) ' no number case
		Else
			If m1 = 1 Then m6 = ll : m1 = 2
			' A trailing "E" or sign is not part of the number, so "12E" is read as "12".
			If VB.Mid(memory(memset), m6, 1) = "E" Or VB.Mid(memory(memset), m6, 1) = "+" Or VB.Mid(memory(memset), m6, 1) = "-" Then m6 = m6 - 1
			ot = 0 ' ot used as test indicating presence of sign at m
			If m > 1 Then
				If VB.Mid(memory(memset), m - 1, 1) = "." Or VB.Mid(memory(memset), m - 1, 1) = "+" Or VB.Mid(memory(memset), m - 1, 1) = "-" Then
					' A leading "." joins the number only when its digits had no point of their
					' own; otherwise this step and the next cancel out.
					If m5 = 1 And VB.Mid(memory(memset), m - 1, 1) = "." Then m = m + 1 : m5 = 0
					m = m - 1
					ot = 1
				End If
			End If
			If m > 1 And ot = 1 Then
				' Once a leading point is taken, one sign before it is taken too, so "-.5" is read
				' whole.
				If VB.Mid(memory(memset), m - 1, 1) = "+" Or VB.Mid(memory(memset), m - 1, 1) = "-" Then m = m - 1 : ot = 0
			End If
			If m1 = 2 Then ' make memory string
				If addorsub = "sub" Then v = Val(VB.Mid(memory(memset), m, m6 - m + 1)) - CDbl(Display.Text)
				If addorsub = "add" Then v = Val(VB.Mid(memory(memset), m, m6 - m + 1)) + CDbl(Display.Text)
				processnumber(VB.Trim(Str(v)))
				' Characters m through m6 are replaced by the formatted result left in stump by
				' processnumber. The text on both sides is kept as it is.
				memory(memset) = VB.Left(memory(memset), m - 1) + stump + VB.Right(memory(memset), ll - m6) 'insert incoming number into memory string
			End If
		End If
		
	End Sub
	
	
	
	
	Private Sub readmemory_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles readmemory.Click
		Dim txtm As String
		Dim ch1, gl, s1, ch11, ch6, ch7 As Integer
		
		' Any error puts the calculator in the error state. Keypress and keydown do nothing while
		' eror is nonzero.
		On Error GoTo erread
		If eror = 0 Then
			inputsupport()
			txtm = "" ' initialize
			s1 = Len(memory(memset)) 'total length of memory string
			ch1 = 0 ' flag
			gl = 0
			' This is the same number scan as in disnummemstng, so reading and adjusting a
			' register agree on where its number lies.
			For i = 1 To s1
				If ch1 = 0 Then
					If VB.IsNumeric(VB.Mid(memory(memset), i, 1)) Then gl = i : ch1 = 1
				End If 'computes number position in string
				If ch1 = 1 Then
					If VB.IsNumeric(VB.Mid(memory(memset), i, 1)) Or VB.Mid(memory(memset), i, 1) = "." Or VB.Mid(memory(memset), i, 1) = "E" Or VB.Mid(memory(memset), i, 1) = "+" Or VB.Mid(memory(memset), i, 1) = "-" Then
						If VB.Mid(memory(memset), i, 1) = "." Then
							If ch6 = 0 Then ch6 = 1 Else ch11 = i - 1 : ch1 = 2
						End If
					Else
						ch11 = i - 1
						ch1 = 2
					End If
				End If
			Next i
			If ch1 = 0 Then
				' A register that holds only a label shows its text instead of a number.
				Display.Text = VB.Trim(memory(memset))
				Exit Sub
			End If
			If ch1 = 1 Then ch11 = s1 : ch1 = 2
			If VB.Mid(memory(memset), ch11, 1) = "E" Or VB.Mid(memory(memset), ch11, 1) = "+" Or VB.Mid(memory(memset), ch11, 1) = "-" Then ch11 = ch11 - 1
			ch7 = 0
			If gl > 1 Then
				If VB.Mid(memory(memset), gl - 1, 1) = "." Or VB.Mid(memory(memset), gl - 1, 1) = "+" Or VB.Mid(memory(memset), gl - 1, 1) = "-" Then
					If ch6 = 1 And VB.Mid(memory(memset), gl - 1, 1) = "." Then gl = gl + 1 : ch6 = 0
					gl = gl - 1
					ch7 = 1 ' adjusted
				End If
			End If
			If gl > 1 And ch7 = 1 Then
				If VB.Mid(memory(memset), gl - 1, 1) = "+" Or VB.Mid(memory(memset), gl - 1, 1) = "-" Then gl = gl - 1 : ch7 = 0
			End If
			txtm = ""
			If ch1 = 2 Then txtm = VB.Mid(memory(memset), gl, ch11 - gl + 1)
			If txtm <> "" Then Display.Text = txtm
			If VB.IsNumeric(Display.Text) Then expbox()
			digitcount = digitcount + 1
			memread = 1
			memred = ""
		End If
		equal.Focus()
		
		Exit Sub
erread: Display.Text = "Error"
		ebox.Visible = "false"
		eror = 1
	End Sub
	
	Private Sub processnumber(ByVal number As Object)
		
		' routine to process incoming numbers and return processed number in stump
		
		dpforrunner(number)
		DT = CDbl(runnervalue)
		' Only values from 1,000,000 up to below 1E15, or nonzero values with magnitude under
		' 0.01, go through formator. Other values keep runnervalue unchanged. DT is overwritten as
		' a side effect.
		If DT >= 1000000.0# And DT < 1.0E+15 Or Math.Abs(DT) > 0.0# And Math.Abs(DT) < 0.01 Then
			formator()
			stump = savver
		Else
			stump = runnervalue
		End If
		
	End Sub
	
	' switches the display panel to the archiveform
	Private Sub CallArchive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CallArchive.Click
		Archiveview1.ListBox1.Items.Clear()
		' check for archive file
		On Error GoTo errorlabel
		FileOpen(1, "papertape-archive.txt", OpenMode.Input, OpenAccess.Default, OpenShare.Default)
		
		' file exists
		On Error GoTo 0
		While Not EOF(1)
			Archiveview1.ListBox1.Items.Add(LineInput(1))
		End While
		Archiveview1.ShowDialog()
		Display.Text = Archiveview1.ListBox1.Text ' same as the passed text
		Archiveview1.ListBox1.Text = ""
		trimmer(Display.Text)
		' A recalled zero is shown as an empty display.
		If Display.Text = "0" Then Display.Text = ""
		' FileClose with no argument closes every open file.
		FileClose()
		equal.Focus()
		Exit Sub
		
		' else traps file not found error and returns
errorlabel: Display.Text = "No archive."
	End Sub
	
	
	
	
	
	
	' take control back from control arrows
	' while inactive because the set key is current only active key
	Private Sub focuss()
		equal.Focus()
	End Sub
	
	' traps keyboard strokes and assigns them to buttons
	Private Sub calculator_keypress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		Dim k, bb As Integer
		
		' trap and handle cursors
		' and invalid input
		
		focuss() ' control panel
		
		If eror <> 0 Then Exit Sub
		
		wiidth = Len(Display.Text) ' number of chars in display
		
		' bb marks when keys go to buttons although the display is not a number. 1 is a number
		' ending in "E" (exponent entry), 2 is a digit typed into an empty display, and 3 to 5 are
		' the prompt screens listed below.
		bb = 0
		
		' test for input functions that need two numbers
		k = Asc(e.KeyChar)
		
		' checks for mutiple number mode (present value)
		If wiidth > 1 Then If VB.Right(Display.Text, 1) = "E" And VB.IsNumeric(VB.Left(Display.Text, wiidth - 1)) Then bb = 1
		If Display.Text = "" And VB.IsNumeric(e.KeyChar) Then bb = 2
		' input x
		' tests if characters before = input X
		If Display.Text = "input X" Or Display.Text = "input Y" Or Display.Text = "Select X." Or Display.Text = "input X1" Or Display.Text = "input X2" Or Display.Text = "input Y" Or Display.Text = "Select X1." Or Display.Text = "Select X2." Or Display.Text = "Re-enter." Or Display.Text = "m=0.Input X." Or Display.Text = "present value" Then bb = 3
		' test if present value
		' solving for x
		If Display.Text = "input a" Or Display.Text = "input b" Or Display.Text = "input c" Or Display.Text = "input d" Or Display.Text = "input e" Or Display.Text = "input n (0)" Or Display.Text = "input x" Then bb = 4
		' if first compound interest screen or deposit screen
		' or interest rate screen
		If Display.Text = "Principal" Or Display.Text = "Input slope" Or Display.Text = "Intercept" Or Display.Text = "end balance" Or Display.Text = "init. principal" Then bb = 4
		' if second screen of compound interest global solve
		If Display.Text = "inpt principal" Or Display.Text = "an. int. rate" Or Display.Text = "years" Or Display.Text = "payment #" Or Display.Text = "target $$$" Or Display.Text = "int. rate" Or Display.Text = "time periods" Or Display.Text = "max payment" Or Display.Text = "periods" Or Display.Text = "payment" Or Display.Text = "Target Value" Or Display.Text = "withdrawal" Then bb = 5
		If Display.Text = "Input slope 1" Or Display.Text = "Input slope 2" Or Display.Text = "Loan Principal" Then bb = 5
		If Display.Text = "value" Or Display.Text = "population" Or Display.Text = "input mean" Or Display.Text = "Std. Deviation" Or Display.Text = "X (lower limit)" Or Display.Text = "X (upper limit)" Then bb = 5
		If VB.Left(Display.Text, 7) = "val < $" Or VB.Left(Display.Text, 7) = "val > $" Or VB.Left(Display.Text, 6) = "loan<$" Or Display.Text = "deposit" Then bb = 5
		
		' actual test and branch
		If IsNumeric(Display.Text) Or bb = 2 Or bb = 1 Or bb = 3 Or bb = 4 Or bb = 5 Then
			Select Case e.KeyChar
				Case "1"
					' Handlers are called directly with noSender and noEventArgs as sender and
					' arguments, so they must not depend on either.
					bttn1_Click(noSender, noEventArgs)
				Case "2"
					bttn2_Click(noSender, noEventArgs)
				Case "3"
					bttn3_Click(noSender, noEventArgs)
				Case "4"
					bttn4_Click(noSender, noEventArgs)
				Case "5"
					bttn5_Click(noSender, noEventArgs)
				Case "6"
					bttn6_Click(noSender, noEventArgs)
				Case "7"
					bttn7_Click(noSender, noEventArgs)
				Case "8"
					bttn8_Click(noSender, noEventArgs)
				Case "9"
					bttn9_Click(noSender, noEventArgs)
				Case "0"
					bttn0_Click(noSender, noEventArgs)
				Case "."
					decimal_Renamed_Click(noSender, noEventArgs)
				Case "+"
					plus_Click(noSender, noEventArgs)
				Case "*"
					times_Click(noSender, noEventArgs)
				Case "-"
					minus_Click(noSender, noEventArgs)
				Case "/"
					divide_Click(noSender, noEventArgs)
				Case "="
					equal_Click(noSender, noEventArgs)
				Case "d"
					X2function_Click(noSender, noEventArgs)
				Case "D"
					X2function_Click(noSender, noEventArgs)
				Case "q"
					squareroot_Click(noSender, noEventArgs)
				Case "Q"
					squareroot_Click(noSender, noEventArgs)
				Case "v"
					inverse_Click(noSender, noEventArgs)
				Case "V"
					inverse_Click(noSender, noEventArgs)
				Case "E"
					exponent_Click(noSender, noEventArgs)
				Case "e"
					exponent_Click(noSender, noEventArgs)
				Case "^"
					ythpower_Click(noSender, noEventArgs)
				Case "["
					OP_Click(noSender, noEventArgs)
				Case "]"
					CP_Click(noSender, noEventArgs)
				Case "("
					OP_Click(noSender, noEventArgs)
				Case ")"
					CP_Click(noSender, noEventArgs)
				Case "%"
					percent_Click(noSender, noEventArgs)
				Case "{"
					OP_Click(noSender, noEventArgs)
				Case "}"
					CP_Click(noSender, noEventArgs)
				Case "c"
					clear_Click(noSender, noEventArgs)
				Case "C"
					clear_Click(noSender, noEventArgs)
				Case "x"
					ClearList_Click(noSender, noEventArgs)
				Case "X"
					ClearList_Click(noSender, noEventArgs)
				Case "`"
					negexp_Click(noSender, noEventArgs)
				Case "i"
					Interest_Click(noSender, noEventArgs)
				Case "j"
					trigfunction_Click(noSender, noEventArgs)
				Case "k"
					Conversion_Renamed_Click(noSender, noEventArgs)
				Case "J"
					trigfunction_Click(noSender, noEventArgs)
				Case "K"
					Conversion_Renamed_Click(noSender, noEventArgs)
				Case "s"
					plusminus_Click(noSender, noEventArgs)
				Case "S"
					plusminus_Click(noSender, noEventArgs)
				Case "b"
					trigfunction_Click(noSender, noEventArgs)
				Case "B"
					trigfunction_Click(noSender, noEventArgs)
				Case "n"
					Conversion_Renamed_Click(noSender, noEventArgs)
				Case "N"
					Conversion_Renamed_Click(noSender, noEventArgs)
				Case "m"
					constants_Renamed_Click(noSender, noEventArgs)
				Case "M"
					constants_Renamed_Click(noSender, noEventArgs)
			End Select
		Else
			' takes no action unless character is a number
			If eKC = 0 Then
				' A non-numeric display takes typed characters as label text. eKC is set by the
				' Backspace branch of KeyDown, which runs first. It keeps the backspace character
				' from being appended and is cleared here.
				Display.Text = Display.Text & e.KeyChar
			Else
				eKC = 0
			End If
		End If
		' traps equal if not valid input
		
		If k = 13 Then
			If IsNumeric(Display.Text) Then
			Else
				Call labelcmd_Click(noSender, noEventArgs)
			End If
		End If
	End Sub
	
	Private Sub Calculator_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		
		' allows the function keys to work
		
		focuss()
		
		If eror <> 0 Then Exit Sub
		Select Case e.KeyCode
			Case System.Windows.Forms.Keys.Back
				' Tells the keypress handler that follows not to append this key.
				eKC = 1
				backspace_Click(noSender, noEventArgs)
			Case System.Windows.Forms.Keys.Enter
				If IsNumeric(Display.Text) Then
				Else
					Call labelcmd_Click(noSender, noEventArgs)
				End If
			Case System.Windows.Forms.Keys.F1 : setmemory_Click(noSender, noEventArgs)
			Case System.Windows.Forms.Keys.F2 : addmemory_Click(noSender, noEventArgs)
			Case System.Windows.Forms.Keys.F3 : submemory_Click(noSender, noEventArgs)
			Case System.Windows.Forms.Keys.F4 : readmemory_Click(noSender, noEventArgs)
			Case System.Windows.Forms.Keys.Insert : Savetape_Click(noSender, noEventArgs)
			Case System.Windows.Forms.Keys.Delete : labelcmd_Click(noSender, noEventArgs)
			Case System.Windows.Forms.Keys.F5 : X2function_Click(noSender, noEventArgs)
			Case System.Windows.Forms.Keys.F6 : squareroot_Click(noSender, noEventArgs)
			Case System.Windows.Forms.Keys.F7 : inverse_Click(noSender, noEventArgs)
			Case System.Windows.Forms.Keys.F8 : ythpower_Click(noSender, noEventArgs)
			Case System.Windows.Forms.Keys.PageUp : selectMem_Click(noSender, noEventArgs)
			Case System.Windows.Forms.Keys.PageDown : memdown_Click(noSender, noEventArgs)
			' Home and End step all three selector groups together.
			Case System.Windows.Forms.Keys.Home
				Call trigonometry_Click(noSender, noEventArgs)
				Call ConversionAdv_Click(noSender, noEventArgs)
				Call cnstadv_Click(noSender, noEventArgs)
			Case System.Windows.Forms.Keys.End
				Call trigback_Click(noSender, noEventArgs)
				Call conversionreverse_Click(noSender, noEventArgs)
				Call cnstntreverse_Click(noSender, noEventArgs)
			Case System.Windows.Forms.Keys.F9 : konstant_Click(noSender, noEventArgs)
			Case System.Windows.Forms.Keys.F10 : mean_Click(noSender, noEventArgs)
			Case System.Windows.Forms.Keys.F11 : regression_Click(noSender, noEventArgs)
			Case System.Windows.Forms.Keys.F12 : multipleregression_Click(noSender, noEventArgs)
			Case System.Windows.Forms.Keys.Escape : Exit_Renamed_Click(noSender, noEventArgs)
		End Select
		
	End Sub
	
	' ****************************************************************************************************************************************************************
	
	'  PROCEDURES CALLED BY FUNCTION CALLS
	
	Private Sub OP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OP.Click
		' Brackets are ignored while operation is "i".
		If operation = "i" Then
			Exit Sub
		End If
		If eror = 0 Then
			' Nesting is capped at 20. stackpost is raised before use, so the stack arrays are
			' used from index 1 to 20.
			If stackpost < 20 Then
				' Opening a bracket right after a finished result starts a new calculation.
				If finished = 1 Then
					zero()
					finished = 0
					Display.Text = ""
				End If
				stackpost = stackpost + 1
				' place on running papertape
				tapelist(rw) = operation + spaces + "["
				writeout()
				rw = rw + 1
				' open papertape line for entry
				scrolopen()
				
				' place number on stack rest when closed
				If Display.Text = "" Then Display.Text = "0" ' added for language number problem
				stack(stackpost) = CDbl(Display.Text)
				stackrt(stackpost) = runningtotal
				stackdigitcount(stackpost) = dcount
				stackop(stackpost) = operation
				stackfirst(stackpost) = firstnumber
				' oppar = 1 means the tape line is open and nothing has been calculated inside the
				' bracket yet. CP_Click relies on this.
				oppar = 1
				Display.Text = "0"
				digitcount = 0
				runningtotal = 0
				operation = ""
				functionsupport()
			End If
		End If
		equal.Focus()
	End Sub
	
	Private Sub CP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CP.Click
		If operation = "i" Then
			Exit Sub
		End If
		If eror = 0 Then
			' A close with no open bracket is ignored.
			If stackpost > 0 Then
				Select Case oppar
					Case 0 ' tape is not open, do the work
						closepar = 1
						' Work inside the bracket is evaluated first. closepar tells equal_Click
						' that this is a bracket close.
						equal_Click(equal, New System.EventArgs())
					Case 1 ' tape was open 0 work done write paren after padspace
						oppar = 0
						' Nothing was calculated inside the bracket, so the display value itself
						' goes on the tape.
						tapelist(rw) = "   " + Display.Text
						writeout()
						rw = rw + 1
						scrolopen()
					Case 2
						oppar = 0
				End Select
				closepare = 1
				digitcount = stackdigitcount(stackpost)
				' The saved outer number goes back to firstnumber in Real mode and to firstnumberc
				' otherwise.
				If VB.Trim(Label4.Text) = "Real" Then
					firstnumber = stack(stackpost)
				Else
					firstnumberc = stack(stackpost)
				End If
				operation = stackop(stackpost)
				runningtotal = stackrt(stackpost)
				tapelist(rw) = spaces + "]"
				writeout()
				rw = rw + 1
				scrolopen()
				' Pop only after all saved state is restored, since the lines above read
				' stackpost.
				stackpost = stackpost - 1
			End If
		End If
		equal.Focus()
	End Sub
End Class
