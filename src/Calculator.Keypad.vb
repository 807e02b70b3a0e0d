' Runs the calculator form's keypad, memory, constant, percent, label and clear buttons, all
' working on the entry text in Display.Text and on form fields shared with the rest of the class.
' Most input handlers return at once while eror is nonzero, so after an error input stays frozen
' until clear_Click calls zero(). Tape lines follow one pattern: store text in tapelist(rw), call
' writeout(), increment rw, then call scrolopen(); ClearList_Click later appends entries 0 to rw-1
' to a file and resets rw to 0. Ten memory slots are indexed by memset, and after a memory change
' the Mem list box is cleared and refilled with the current slot's text.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Public Class Calculator
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Cycles scrll through 0 to 6 and sets the mode label and getmean to match; for example scrll
	''' 6 becomes 7, wraps to 0, and shows "stat". clear_Click and divide_Click set scrll to -1
	''' before calling this, so the increment lands on 0.
	''' </summary>
	Private Sub mean_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mean.Click
		
		scrll = scrll + 1
		If scrll >= 7 Then
			scrll = 0
		End If
		
		' scrll has already advanced by here, so a click while blocker is set still moves the
		' counter without changing the label or getmean.
		If blocker <> 0 Then
			Exit Sub
		End If
		
		Select Case scrll
			Case 6
				
				mean.Text = "mde"
				getmean = 6
				
			Case 5
				
				mean.Text = "med"
				getmean = 5
				
			Case 4
				
				mean.Text = "rms"
				getmean = 4
				
			Case 3
				
				mean.Text = "s"
				getmean = 3
				
			Case 2
				
				mean.Text = "s2"
				getmean = 2
				
			Case 1
				
				mean.Text = "µ"
				getmean = 1
				
			Case 0
				
				mean.Text = "stat"
				getmean = 0
		End Select
		
		Dim limits As Short
		
		' Prints the collected meendata entries 1 to meancount to the tape only once: lockout is
		' set afterwards, and in this file only clear_Click sets it back to 0.
		If meancount > 0 Then
			
			If lockout = 0 Then
				
				limits = meancount
				
				For iii = 1 To limits
					
					' The first value is indented with two spaces and each later one is prefixed
					' "+ ", so the tape reads as a sum.
					If iii = 1 Then
						
						tapelist(rw) = "  " & meendata(iii)
						
					Else
						
						tapelist(rw) = "+ " & meendata(iii)
						
					End If
					
					writeout()
					
					rw = rw + 1
					
					scrolopen()
					
				Next 
				
				Display.Text = ""
				
				showdata = 0
				
				lockout = 1
				
			End If
			
		End If
		
		equal.Focus()
		
		Exit Sub
		
	End Sub
	Private Sub selectMem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles selectMem.Click
		
		If eror <> 0 Then
			equal.Focus()
			Exit Sub
		End If
		
		' Steps memset 0, 1, ... 9, then back to 0, and the label names the slot just selected.
		Select Case memset
			
			Case 0
				
				lblMemory.Text = "Memory - 1"
				memset = 1
				
			Case 1
				
				lblMemory.Text = "Memory - 2"
				memset = 2
				
			Case 2
				
				lblMemory.Text = "Memory - 3"
				memset = 3
				
			Case 3
				
				lblMemory.Text = "Memory - 4"
				memset = 4
				
			Case 4
				
				lblMemory.Text = "Memory - 5"
				memset = 5
				
			Case 5
				
				lblMemory.Text = "Memory - 6"
				memset = 6
				
			Case 6
				
				lblMemory.Text = "Memory - 7"
				memset = 7
				
			Case 7
				
				lblMemory.Text = "Memory - 8"
				memset = 8
				
			Case 8
				
				lblMemory.Text = "Memory - 9"
				memset = 9
				
			Case 9
				
				lblMemory.Text = "Memory - 0"
				memset = 0
				
		End Select
		
		Mem.Items.Clear()
		' Shows the newly selected slot's stored text, formatted through VB6.Format.
		Mem.Items.Add("  " & VB6.Format(Memory(memset)))
		
		equal.Focus()
		
		Exit Sub
	End Sub
	
	Private Sub setmemory_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles setmemory.Click
		
		If eror <> 0 Then
			equal.Focus()
			Exit Sub
		End If
		
		
		' A goeror of 2 left by check100 cancels the store and sets operationexecute and
		' decimalcount so the next key starts a fresh entry.
		Call check100()
		
		If goeror = 2 Then
			operationexecute = 1
			decimalcount = 0
			Exit Sub
		End If
		
		' The trimmed text is stored even when it is not a number; the display is cleared only in
		' that non-numeric case, while a numeric entry stays on screen.
		Memory(memset) = Trim(Display.Text)
		Mem.Items.Clear()
		Mem.Items.Add(" " & Memory(memset))
		digitcount = 0
		
		If Not IsNumeric(Display.Text) Then
			Display.Text = ""
		End If
		
		equal.Focus()
		
		Exit Sub
		
	End Sub
	Private Sub addmemory_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles addmemory.Click
		
		If eror <> 0 Then
			equal.Focus()
			Exit Sub
		End If
		
		' The handler below catches failures from the CDbl conversions, shows "Error", hides ebox
		' and sets eror, which blocks input until clear.
		On Error GoTo errorcatch22
		
		
		Dim memnumb As String
		
		' memnumb records whether the current slot holds a number; an empty slot counts as "no".
		If IsNumeric(Memory(memset)) And Memory(memset) <> "" Then
			memnumb = "yes"
		Else
			memnumb = "no"
		End If
		
		response = 0
		response = qualify(Display.Text)
		
		' A qualify result of 0 makes this a text append rather than arithmetic; a space separator
		' is added only when the slot already holds a number.
		If response = 0 Then
			
			If memnumb = "no" Then
				
				Memory(memset) = Memory(memset) & Display.Text
				Display.Text = ""
				
			Else
				
				Memory(memset) = Memory(memset) & " " & Trim(Display.Text)
				Display.Text = ""
				
			End If
			
		Else
			
			If memnumb = "yes" Then
				
				Call check100()
				
				If goeror = 2 Then
					operationexecute = 1
					decimalcount = 0
					Exit Sub
				End If
				
				' Numeric slot and numeric entry: the sum goes through processnumber and the slot
				' takes the value left in stump; for example slot "2" and display "3" pass Str(5)
				' = " 5".
				Call processnumber(Str(CDbl(Memory(memset)) + CDbl(Display.Text)))
				Memory(memset) = stump
				
			Else
				
				Call disnummemstng("add")
				
			End If
			
		End If
		
22:
		Mem.Items.Clear()
		Mem.Items.Add(" " & Memory(memset))
		digitcount = 0
		
		On Error GoTo 0
		
		equal.Focus()
		Exit Sub
		
		errorcatch22: Display.Text = "Error"
		ebox.Visible = False
		eror = 1
		
	End Sub
	Private Sub submemory_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles submemory.Click
		
		If eror <> 0 Then
			On Error GoTo 0
			equal.Focus()
			Exit Sub
		End If
		
		Dim memberlen, displaylen As Integer
		Dim memnumb As String
		
		' Lengths are taken once, before any change, and bound the search loop below.
		memberlen = Len(Memory(memset))
		displaylen = Len(Display.Text)
		
		
		If IsNumeric(Memory(memset)) And Memory(memset) <> "" Then
			memnumb = "yes"
		Else
			memnumb = "no"
		End If
		
		response = 0
		response = qualify(Display.Text)
		
		If response = 0 Then
			
			If memnumb = "no" Then
				
				' Removes text from a non-numeric slot: where Display.Text matches at position i,
				' the text before and after it is kept; for example slot "abcde" with display "cd"
				' matches at i = 3 and leaves "ab" & Right(1) = "abe".
				If memberlen >= displaylen Then
					
					For i = 1 To memberlen - displaylen + 1
						
						If Display.Text = Mid(Memory(memset), i, displaylen) Then
							
							Memory(memset) = VB.Left(Memory(memset), i - 1) & VB.Right(Memory(memset), memberlen - (i + displaylen - 1))
							
							Display.Text = ""
							
						End If
						
					Next 
					
				End If
				
			Else
				
				' For a numeric slot, a text entry is put in front of the stored value with a
				' space between.
				Memory(memset) = Trim(Display.Text) & " " & Memory(memset)
				
				Display.Text = ""
				
			End If
			
		Else
			
			If memnumb = "yes" Then
				
				Call check100()
				
				If goeror = 2 Then
					operationexecute = 1
					decimalcount = 0
					Exit Sub
				End If
				
				' Subtracts the entry from the slot (slot minus display) and stores the result
				' that processnumber leaves in stump.
				Call processnumber(Str(CDbl(Memory(memset)) - CDbl(Display.Text)))
				Memory(memset) = stump
				
			Else
				
				Call disnummemstng("sub")
				
			End If
			
		End If
		
		Mem.Items.Clear()
		Mem.Items.Add(" " & Memory(memset))
		digitcount = 0
		
		On Error GoTo 0
		
		equal.Focus()
		Exit Sub
		
	End Sub
	
	
	Private Sub exponent_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles exponent.Click
		If eror <> 0 Then
			equal.Focus()
			Exit Sub
		End If
		
		' The exponent marker needs a mantissa, so an empty display or a lone "." is ignored, as
		' is any press while finished is set.
		If Len(Display.Text) > 0 And Display.Text <> "." Then
			
			If finished <> 0 Then
				equal.Focus()
				Exit Sub
			End If
			
			operationexecute = 0
			digitcount = 1
			callanswer = 0
			
			striing = Display.Text
			letter = "E"
			
			' findlett looks for letter in striing; a nonzero findletter means the entry already
			' has an "E", so a second one is never appended.
			Call findlett()
			
			callanswer = findletter
			
			If callanswer = 0 Then
				
				Call inputsupport()
				Display.Text = Display.Text & "E"
				' Setting decimalcount to 1 means decimal_Click will no longer add a point, so the
				' exponent stays an integer.
				decimalcount = 1
				digitcount = 1
				
			End If
			
		End If
		
		equal.Focus()
		
		Exit Sub
		
	End Sub
	
	Private Sub konstant_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles konstant.Click
		
		' Toggles between "K -" and "K +", with konstanttrap 1 meaning the constant mode is on.
		If konstant.Text = "K -" Then
			konstant.Text = "K +"
			konstanttrap = 1 'for the trap in liens with operation variable
		Else
			konstant.Text = "K -"
			' konstanttrap is cleared before clear_Click runs, so clear's own reset of the
			' konstant label does not run a second time.
			konstanttrap = 0 'for the trap in liens with operation variable
			If closekonstant = 1 Then
				clear_Click(clear, New System.EventArgs())
				closekonstant = 0
			End If
		End If
		
		equal.Focus()
		
		Exit Sub
		
	End Sub
	Private Sub labelcmd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles labelcmd.Click
		
		If eror <> 0 Then
			equal.Focus()
			Exit Sub
		End If
		
		
		' In the "reg" and "Mreg" modes this key feeds the regression routines instead of writing
		' a label, with changeenter set first.
		If operation = "reg" Then
			
			changeenter = 1 'sets variable to 1 for the change of operation sign 'label
			regression2()
			Exit Sub
			
		End If
		
		If operation = "Mreg" Then
			
			changeenter = 1 'sets variable to 1 for the change of operation sign 'label
			regressionMultiple()
			Exit Sub
			
		End If
		
		' Otherwise the display text is written to the tape as a label line, listrow moves down
		' two rows, and finished plus the zeroed running totals close the current calculation.
		tapelist(rw) = Display.Text
		
		writeout()
		
		rw = rw + 1
		
		scrolopen()
		
		Display.Text = ""
		
		listrow = listrow + 2
		
		finished = 1
		
		opec = 0
		
		runningtotal = 0
		runtotal = 0
		
		ebox.Visible = False
		
		equal.Focus()
		
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' Toggles the sign of the exponent. Positions are found on a copy without a leading "-",
	''' taking findposition as the 1-based position found, and shifted by one when that minus was
	''' removed so they index Display.Text.
	''' </summary>
	Private Sub negexp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles negexp.Click
		
		Display.Text = Trim(Display.Text)
		striing = Display.Text
		length = Len(striing)
		
		Dim negative As Integer = 0
		letter = "-"
		findpos()
		negative = findposition
		
		
		If negative = 1 Then
			striing = VB.Right(striing, length - 1)
		End If
		
		callanswer2 = 0
		letter = "E"
		findpos()
		callanswer2 = findposition
		
		callanswer1 = 0
		letter = "-"
		' callanswer1 is nonzero only when a "-" remains after the leading one was stripped, that
		' is, the exponent is already negative.
		findlett()
		callanswer1 = findletter
		
		callanswer3 = 0
		letter = "+"
		findpos()
		callanswer3 = findposition
		
		If negative = 1 And callanswer2 <> 0 Then
			callanswer2 = callanswer2 + 1
		End If
		If negative = 1 And callanswer3 <> 0 Then
			callanswer3 = callanswer3 + 1
		End If
		
		' An explicit "+" is removed first; since it follows the "E", the E position is unchanged,
		' so "1.5E+3" becomes "1.5E3" and then "1.5E-3".
		If callanswer3 <> 0 Then
			Dim mexp1, mexp2 As String
			
			mexp1 = VB.Left(Display.Text, callanswer3 - 1)
			mexp2 = VB.Right(Display.Text, Len(Display.Text) - callanswer3)
			Display.Text = mexp1 & mexp2
			
		End If
		If callanswer2 <> 0 Then
			
			' With no exponent minus, one is inserted after the "E": "1.5E3" gives Left 4 "1.5E" &
			' "-" & "3"; otherwise the character after the "E" is dropped, so "-1.5E-3" (E at 4,
			' shifted to 5) becomes "-1.5E3". ebox shows the new exponent.
			If callanswer1 = 0 Then
				Dim mexp1, mexp2 As String
				
				mexp1 = VB.Left(Display.Text, callanswer2)
				mexp2 = VB.Right(Display.Text, Len(Display.Text) - (callanswer2))
				Display.Text = mexp1 & "-" & mexp2
				ebox.Text = "-" & mexp2
			Else
				Dim mexp1, mexp2 As String
				
				mexp1 = VB.Left(Display.Text, callanswer2)
				mexp2 = VB.Right(Display.Text, Len(Display.Text) - (callanswer2 + 1))
				Display.Text = mexp1 & mexp2
				ebox.Text = mexp2
			End If
			
		End If
		
		equal.Focus()
		
		Exit Sub
		
	End Sub
	
	Private Sub constants_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles constants_Renamed.Click
		
		Call fixdecimal_Click()
		
		If eror <> 0 Then
			Exit Sub
		End If
		
		' A constant replaces the entry only before any digit has been typed. If a slot other than
		' 0 is selected and empty, the constant is also stored there, with a unit suffix for the
		' physical ones.
		If digitcount = 0 Then
			Call inputsupport()
			
			Dim constant As String
			constant = constants_Renamed.Text
			
			If constant = "pi" Then
				
				Display.Text = "3.1415926535897931"
				
				If memset <> 0 And Memory(memset) = "" Then
					Memory(memset) = Trim(Display.Text)
				End If
				
				Mem.Items.Clear()
				Mem.Items.Add(" " & Memory(memset))
				
				' pii records which constant was loaded, 1 to 9; percent_Click resets it to 0
				' after printing a line.
				pii = 1
				
			ElseIf constant = "e" Then 
				
				Display.Text = "2.718281828459045"
				
				If memset <> 0 And Memory(memset) = "" Then
					Memory(memset) = Trim(Display.Text)
				End If
				
				Mem.Items.Clear()
				Mem.Items.Add(" " & Memory(memset))
				
				pii = 2
				
			ElseIf constant = "c" Then 
				
				Display.Text = "299792458"
				
				If memset <> 0 And Memory(memset) = "" Then
					Memory(memset) = Trim(Display.Text) & " m/sec"
				End If
				
				Mem.Items.Clear()
				Mem.Items.Add(" " & Memory(memset))
				
				pii = 3
				
			ElseIf constant = "h" Then 
				
				Display.Text = "6.626176E-34"
				
				If memset <> 0 And Memory(memset) = "" Then
					Memory(memset) = Trim(Display.Text) & " J sec"
				End If
				
				Mem.Items.Clear()
				Mem.Items.Add(" " & Memory(memset))
				
				pii = 4
				
			ElseIf constant = "mol" Then 
				
				Display.Text = "6.022045E23"
				
				If memset <> 0 And Memory(memset) = "" Then
					Memory(memset) = Trim(Display.Text) & " mol-1"
				End If
				
				Mem.Items.Clear()
				Mem.Items.Add(" " & Memory(memset))
				
				pii = 5
				
			ElseIf constant = "G" Then 
				
				Display.Text = "6.672E-11"
				
				If memset <> 0 And Memory(memset) = "" Then
					Memory(memset) = Trim(Display.Text) & " Nm2/kg2"
				End If
				
				Mem.Items.Clear()
				Mem.Items.Add(" " & Memory(memset))
				
				pii = 6
				
			ElseIf constant = "k" Then 
				
				Display.Text = "1.380662E-23"
				
				If memset <> 0 And Memory(memset) = "" Then
					Memory(memset) = Trim(Display.Text) & " J/°K"
				End If
				
				Mem.Items.Clear()
				Mem.Items.Add(" " & Memory(memset))
				
				pii = 7
				
			ElseIf constant = "R" Then 
				
				Display.Text = "8.3145"
				
				If memset <> 0 And Memory(memset) = "" Then
					Memory(memset) = Trim(Display.Text) & " J/mole°K"
				End If
				
				Mem.Items.Clear()
				Mem.Items.Add(" " & Memory(memset))
				
				pii = 8
				
			ElseIf constant = "R2" Then 
				
				Display.Text = "0.082058"
				
				If memset <> 0 And Memory(memset) = "" Then
					Memory(memset) = Trim(Display.Text) & " l atm/m°K"
				End If
				
				Mem.Items.Clear()
				Mem.Items.Add(" " & Memory(memset))
				
				pii = 9
				
			End If
			
		End If
		
		
		' The random value is produced whatever digitcount is, rounded to the count in
		' Decimalplaces, and logged to the tape.
		If constants_Renamed.Text = "rand" Then
			
			Randomize()
			
			Display.Text = CStr(Math.Round(Rnd(), CInt(Decimalplaces.Text)))
			
			tapelist(rw) = "random #  " & Display.Text
			
			writeout()
			
			rw = rw + 1
			
			scrolopen()
			
		End If
		
		expbox()
		
		equal.Focus()
		
		Exit Sub
		
	End Sub
	Private Sub cnstadv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cnstadv.Click
		
		Dim constant As String
		
		constant = constants_Renamed.Text
		
		' Advances the constant label in the order pi, e, c, mol, G, k, h, R, R2, rand, then back
		' to pi; any other text is left unchanged.
		If constant = "pi" Then
			
			constants_Renamed.Text = "e"
			
		ElseIf constant = "e" Then 
			
			constants_Renamed.Text = "c"
			
		ElseIf constant = "c" Then 
			
			constants_Renamed.Text = "mol"
			
		ElseIf constant = "mol" Then 
			
			constants_Renamed.Text = "G"
			
		ElseIf constant = "G" Then 
			
			constants_Renamed.Text = "k"
			
		ElseIf constant = "k" Then 
			
			constants_Renamed.Text = "h"
			
		ElseIf constant = "h" Then 
			
			constants_Renamed.Text = "R"
			
		ElseIf constant = "R" Then 
			
			constants_Renamed.Text = "R2"
			
		ElseIf constant = "R2" Then 
			
			constants_Renamed.Text = "rand"
			
		ElseIf constant = "rand" Then 
			
			constants_Renamed.Text = "pi"
			
		End If
		
		
		equal.Focus()
		
		Exit Sub
		
	End Sub
	
	Private Sub percent_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles percent.Click
		
		If eror <> 0 Then
			Exit Sub
		End If
		
		
		' With no pending operation, percent works as a running product of percentages; a running
		' total with directed at 0 is instead handed to director and tagged "%".
		If operation = "" Then
			
			If directed = 0 And runningtotal = 1 Then
				
				Call director()
				
				operation = "%"
				
				directed = 0
				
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
			
			Call check100()
			
			If goeror = 2 Then
				operationexecute = 1
				decimalcount = 0
				Exit Sub
			End If
			
			If eror = 0 Then
				
				' The tape line is skipped when preprint or closepare is set; it is indented on
				' the first entry, prefixed "% " within a running total, and marked "(mem)" when
				' memread is set.
				If preprint = 0 Then
					
					If closepare = 0 Then
						
						memred = " %"
						
						If memread = 1 Then
							memred = "     (mem)"
						End If
						
						If runningtotal = 0 Then
							
							tapelist(rw) = "   " & Display.Text & memred
							
						Else
							
							tapelist(rw) = "% " & Display.Text & memred
							
						End If
						
						pii = 0
						memread = 0
						memred = ""
						
						writeout()
						
						rw = rw + 1
						
						scrolopen()
						
					End If
					
				End If
				
				closepare = 0
				preprint = 0
				
				' First entry: 50 gives firstnumber 0.5. Later entries multiply, so a following 20
				' gives 0.5 * 20 / 100 = 0.1. The firstnumberc copy is set to 0 once the checked
				' magnitude exceeds 1E15, and Label4 decides which copy is displayed.
				If runningtotal = 0 Then
					
					firstnumber = CDbl(Display.Text) / 100
					
					If Math.Abs(CDbl(Display.Text)) <= 1000000000000000 Then
						firstnumberc = CDbl(Display.Text) / 100
					Else
						firstnumberc = 0
					End If
					
				Else
					
					firstnumber = firstnumber * CDbl(Display.Text) / 100
					
					If Math.Abs(firstnumber + CDbl(Display.Text)) <= 1000000000000000 Then
						firstnumberc = firstnumberc * CDbl(Display.Text) / 100
					Else
						firstnumberc = 0
					End If
					
					If Trim(Label4.Text) = "Real" Then
						
						Display.Text = Str(firstnumber)
						
					Else
						
						Display.Text = Str(firstnumberc)
						
					End If
					
				End If
				
				runningtotal = 1
				
				Call functionsupport()
				
				operation = "%"
				
			End If
			
			equal.Focus()
			
			Exit Sub
			
		ElseIf operation = "*" Then 
			
			' For "*" and "/" the entry becomes a fraction, 10 giving 0.1; for "+" and "-" it
			' becomes that percentage of the first operand, so 200 + 10 gives secondnumber 20.
			' precent records the case for equal_Click.
			secondnumber = CDbl(Display.Text) / 100
			secondnumberc = CDbl(Display.Text) / 100
			
			precent = 1
			
		End If
		
		If operation = "+" Or operation = "-" Then
			
			secondnumber = firstnumber * CDbl(Display.Text) / 100
			secondnumberc = firstnumberc * CDbl(Display.Text) / 100
			
			precent = 2
			
		ElseIf operation = "/" Then 
			
			secondnumber = CDbl(Display.Text) / 100
			secondnumberc = CDbl(Display.Text) / 100
			
			precent = 3
			
		End If
		
		' The pending operation is then completed at once through the equals handler.
		Call equal_Click(equal, New System.EventArgs())
		
		equal.Focus()
		
		
		Exit Sub
		
	End Sub
	''' <summary>
	''' Each digit key, 0 to 9, lets inputsupport run first and then appends its digit to the
	''' display text.
	''' </summary>
	Private Sub bttn0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bttn0.Click
		
		If eror <> 0 Then
			Exit Sub
		End If
		
		Call inputsupport()
		Display.Text = Display.Text & "0"
		
		Exit Sub
		
	End Sub
	
	Private Sub bttn1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bttn1.Click
		
		If eror <> 0 Then
			Exit Sub
		End If
		
		Call inputsupport()
		Display.Text = Display.Text & "1"
		
		Exit Sub
		
	End Sub
	
	Private Sub bttn2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bttn2.Click
		
		If eror <> 0 Then
			Exit Sub
		End If
		
		Call inputsupport()
		Display.Text = Display.Text & "2"
		
		Exit Sub
		
	End Sub
	
	Private Sub bttn3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bttn3.Click
		
		If eror <> 0 Then
			Exit Sub
		End If
		
		Call inputsupport()
		Display.Text = Display.Text & "3"
		
		Exit Sub
		
	End Sub
	
	Private Sub bttn4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bttn4.Click
		
		If eror <> 0 Then
			Exit Sub
		End If
		
		Call inputsupport()
		Display.Text = Display.Text & "4"
		
		Exit Sub
		
	End Sub
	
	Private Sub bttn5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bttn5.Click
		
		If eror <> 0 Then
			Exit Sub
		End If
		
		Call inputsupport()
		Display.Text = Display.Text & "5"
		
		Exit Sub
		
	End Sub
	
	Private Sub bttn6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bttn6.Click
		
		If eror <> 0 Then
			Exit Sub
		End If
		
		Call inputsupport()
		Display.Text = Display.Text & "6"
		
		Exit Sub
		
	End Sub
	
	Private Sub bttn7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bttn7.Click
		
		If eror <> 0 Then
			Exit Sub
		End If
		
		Call inputsupport()
		Display.Text = Display.Text & "7"
		
		Exit Sub
		
	End Sub
	
	Private Sub bttn8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bttn8.Click
		
		If eror <> 0 Then
			Exit Sub
		End If
		
		Call inputsupport()
		Display.Text = Display.Text & "8"
		
		Exit Sub
		
	End Sub
	
	Private Sub bttn9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bttn9.Click
		
		If eror <> 0 Then
			Exit Sub
		End If
		
		Call inputsupport()
		Display.Text = Display.Text & "9"
		
		Exit Sub
		
	End Sub
	
	Private Sub ClearList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ClearList.Click
		
		' The tape is not archived while mean data is being collected.
		If meancount <> 0 Then
			Exit Sub
		End If
		
		On Error GoTo errorcatch38
		
		' Appends every tape line to papertape-archive.txt in the current directory through file
		' number 1, emptying each tapelist entry as it goes; only the open is covered by the error
		' handler, which sets eror.
		FileOpen(1, "papertape-archive.txt", OpenMode.Append)
		
		On Error GoTo 0
		
		For i = 0 To rw - 1
			
			PrintLine(1, tapelist(i))
			
			tapelist(i) = ""
			
		Next 
		
		FileClose()
		
		papertape.Items.Clear()
		
		' Resetting rw, overlongs and the scroll bar range starts the on-screen tape from empty.
		rw = 0
		
		overlongs = 0
		Scrolltape.Maximum = 0
		Scrolltape.Minimum = 0
		
		equal.Focus()
		
		Exit Sub
		
		errorcatch38: Display.Text = "No C: drive"
		
		eror = 1
		
	End Sub
	
	Private Sub decimal_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles decimal_Renamed.Click
		
		If eror <> 0 Then
			Exit Sub
		End If
		
		Call inputsupport()
		
		' With no digits yet the point gets a leading "0", so "." becomes "0."; decimalcount then
		' stops a second point from being added.
		If digitcount = 0 Then
			Display.Text = "0"
		End If
		
		If operationexecute = 1 Then
			operationexecute = 0
		End If
		
		If decimalcount = 0 Then
			Display.Text = Display.Text & "."
			decimalcount = 1
			digitcount = digitcount + 1
		End If
		
	End Sub
	
	Private Sub clear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles clear.Click
		
		equation = ""
		
		quad = ""
		
		ENTER.Visible = False
		
		iii = 0
		
		lockout = 0
		
		n = 0
		
		rgon = 0
		
		Display.Text = ""
		operationexecute = 0
		
		firstnumber = 0
		firstnumberc = 0
		firstnumbersquared = 0
		
		runningtotal = 0
		
		runtotal = 0
		
		stackpost = 0
		
		operation = ""
		
		preprint = 0
		
		random = 0
		
		' blocker and meancount are cleared before mean_Click runs, so its label update is not
		' skipped and it prints no mean data, leaving the mode at "stat".
		blocker = 0
		
		regression.Text = "Lreg"
		multipleregression.Text = "Mreg"
		
		memread = 0
		
		ebox.Visible = False
		
		equal.Focus()
		
		changeenter = 0
		
		response = 0
		
		meancount = 0
		
		If konstanttrap = 1 Then 'for trap to keep 'konstant'
			konstant.Text = "K -"
			konstanttrap = 0
		End If
		
		scrll = -1
		
		mean_Click(mean, New System.EventArgs())
		
		' zero runs last and clears eror, which lifts the input block set by the error handlers.
		Call zero()
		
	End Sub
	
	
	
	
	
	''' <summary>
	''' Resets the per-entry counters, the second operand, answerc and the error flag; clear_Click
	''' relies on it to clear eror.
	''' </summary>
	Sub zero()
		
		decimalcount = 0
		digitcount = 0
		secondnumber = 0
		secondnumberc = 0
		eror = 0
		answerc = 0
		
	End Sub
	
	Private Sub divide_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles divide.Click
		
		If operation = "i" Then
			Exit Sub
		End If
		
		opp = 4
		
		' Any statistics mode other than "stat" is reset to "stat" through mean_Click before the
		' division is queued.
		If scrll <> 0 Then
			scrll = -1
			mean_Click(mean, New System.EventArgs())
		End If
		
		' A running total with directed at 0 is passed to director and tagged "/"; in every other
		' case the shared allfunck_Click path handles the key.
		If directed = 0 And runningtotal = 1 Then
			
			Call director()
			
			operation = "/"
			
			directed = 0
			
		Else
			
			Call allfunck_Click()
			
		End If
		
	End Sub
	
	Private Sub Mem_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mem.SelectedIndexChanged
		
		' Selecting the memory line empties the list box; the next memory action refills it from
		' the current slot.
		Mem.Items.Clear()
		
	End Sub
End Class
