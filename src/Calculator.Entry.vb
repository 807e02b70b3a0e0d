' Implements a calculator form's running-total key, along with paper-tape recall,
' scientific-notation display and the startup licence check. allfunck_Click validates the display
' and appends the entry to tapelist with an operator sign and any memory, pi or statistics label.
' It then folds the entry into firstnumber in Real mode, or firstnumberc otherwise, and shows the
' new total. The methods share form-level fields: findlett and findpos read striing and letter and
' report through findletter and findposition, so each caller sets both first and reads the result
' straight after. trimmer turns a tape line back into a plain number on the display, while expbox,
' scientificnotation and pointassign rewrite large values as mantissa, "E" and exponent.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class Calculator
	Inherits System.Windows.Forms.Form
	
	Private Sub allfunck_Click()
		fixdecimal_Click()
		equation = ""
		response = 0
		
		' qualify tests Display.Text itself, so a display such as "Error" or "Re-enter." stops the
		' key here, before any running state is touched.
		response = qualify(Display.Text)
		If response = 0 Then
			Display.Text = "Re-enter."
			operationexecute = 1
			decimalcount = 0
            Exit Sub
		End If
		
		' check100 replaces any magnitude of 1E+100 or more with "Re-enter." and sets goeror to 2,
		' which ends the key without adding the value.
		check100()
		If goeror = 2 Then
			operationexecute = 1
			decimalcount = 0
            Exit Sub
		End If
		
		If digitcount = 0 Then
			finished = 0
			digitcount = 1
			operationexecute = 0
			
			
			inputsupport()
		End If
		
		
		If eror = 0 Then
			
			oppar = 0
			' preprint and closepare each suppress one tape write; both are cleared below whether
			' or not a line was written.
			If preprint = 0 Then
				
				If closepare = 0 Then
					If memread = 1 Then
						memred = "    (m" & Str(memset) & ")"
					End If
					If pii = 1 Then
						memred = "       (pi)"
					End If
					meancount = meancount + 1
                    ' Each entry is kept twice, in meendata and meddata, so medianmaker and
                    ' modemaker have the full list of values in order.
                    meendata(meancount) = Val(Display.Text) : meddata(meancount) = meendata(meancount)
					If getmean = 5 Then medianmaker()
					If getmean = 6 Then modemaker()
					If (getmean = 1 Or getmean = 2 Or getmean = 3 Or getmean = 4) And opp = 1 Then
						' The total (firstnumber, or firstnumberc outside Real mode) has not had
						' this entry added yet, so this is the mean including the entry. For
						' entries 3 and 5: (3 + 5) / 2 = 4.
						meen = (IIf(Trim(Label4.Text) = "Real", firstnumber, firstnumberc) + Val(Display.Text)) / meancount
						' The squares accumulate across entries for the root mean square. For 3
						' and 4: (9 + 16) / 2 = 12.5, and its square root is about 3.54.
						firstnumbersquared = firstnumbersquared + Val(Display.Text) ^ 2
						meensqrd = (firstnumbersquared / meancount) ^ (1 / 2)
						
						If getmean = 1 Then
							processnumber(Str(meen))
							memred = "   (µ = " & stump & ")"
						End If
						If getmean = 4 Then
							processnumber(Str(meensqrd))
							memred = "   (rms = " & stump & ")"
						End If
						
					End If
					
					
					If (getmean = 2 Or getmean = 3) And opp = 1 Then
						' The current entry's squared deviation is counted here, and the loop adds
						' the previous meancount - 1 tape lines. With one entry the loop runs from
						' rw - 1 up to rw with Step -1, so it does not run at all.
						sumdeviations = (meen - Val(Display.Text)) ^ 2
						For iii = rw - 1 To rw - meancount + 1 Step -1
							length = Len(tapelist(iii))
							' Dropping the first character removes the operator sign or a leading
							' space; Val then stops at any "(" label that follows the number.
							quad2 = Microsoft.VisualBasic.Right(tapelist(iii), length - 1)
							sumdeviations = sumdeviations + (Val(quad2) - meen) ^ 2
						Next iii
						variance = sumdeviations / meancount
                        ' A single entry gives a sample variance of 0 rather than dividing by
                        ' zero. For 3 and 5: deviations 1 + 1 = 2, so the population variance is 1
                        ' and the sample variance is 2.
                        If meancount > 1 Then samplevariance = sumdeviations / (meancount - 1) Else samplevariance = 0
						stddev = (variance) ^ (1 / 2)
						samplestddev = samplevariance ^ (1 / 2)
						samplestats = ""
						
						
						' processnumber is called twice; after each call the next line reads its
						' formatted text from stump, so the sample value goes into the tape label
						' and the population value into samplestats.
						If getmean = 2 Then
							processnumber(Str(samplevariance))
							memred = "  (s2 = " & stump & ")"
							processnumber(Str(variance))
							samplestats = "   s2(pop.) = " & stump
						End If
						If getmean = 3 Then
							processnumber(Str(samplestddev))
							memred = "  (s = " & stump & ")"
							processnumber(Str(stddev))
							samplestats = "   s(pop.) = " & stump
						End If
						
					End If
					
					If runningtotal = 0 Then
						
						If getmean = 1 And opp = 1 Then
							runner2 = Str(Val(Display.Text) / meancount)
							processnumber(runner2)
							memred = "    (µ = " & stump & ")"
						End If
						
						tapelist(rw) = "   " & Display.Text & memred
					Else
						If opp = 1 Then
							opsign = "+ "
						End If
						If opp = 2 Then
							opsign = "- "
						End If
						If opp = 3 Then
							opsign = "* "
						End If
						If opp = 4 Then
							opsign = "÷ "
						End If
						
						
                        tapelist(rw) = opsign & Display.Text & memred
						
                        ' In a statistics mode the previous line is rewritten from tapeback, which
                        ' holds it without its label, so only the newest line carries the
                        ' statistic.
                        If (getmean = 1 Or getmean = 2 Or getmean = 3 Or getmean = 4 Or getmean = 5 Or getmean = 6) And opp = 1 Then tapelist(rw - 1) = tapeback : tapeback = ""
						
						
					End If
					
					
					pii = 0
					memread = 0
					memred = ""
					writeout()
					rw = rw + 1
					scrolopen()
					If runningtotal = 0 Then
						tapeback = "   " & Display.Text
					Else
                        tapeback = "+ " & Display.Text
					End If
				End If
			End If
			closepare = 0
			preprint = 0
			If runningtotal = 0 Then
                If Trim(Label4.Text) = "Real" Then
                    firstnumber = Val(Display.Text)
                Else
                    ' Outside Real mode a conversion failure jumps to currfailure, which shows
                    ' "Currency" and sets eror.
                    On Error GoTo currfailure
                    firstnumberc = Val(Display.Text)
                    On Error GoTo 0
                End If
			Else
				
                If Trim(Label4.Text) = "Real" Then
                    If opp = 1 Then firstnumber = firstnumber + Val(Display.Text)
                    If opp = 2 Then firstnumber = firstnumber - Val(Display.Text)
                    If opp = 3 Then firstnumber = firstnumber * Val(Display.Text)
                    If opp = 4 Then
                        If Val(Display.Text) = 0 Then
                            ' Division by zero sets eror and exits before the total, runtotal or
                            ' the tape are updated.
                            eror = 1 : Display.Text = "Error" : ebox.Visible = False : Exit Sub
                        End If
                        firstnumber = firstnumber / Val(Display.Text)
                    End If
                Else
                    On Error GoTo currfailure
                    If opp = 1 Then firstnumberc = firstnumberc + Val(Display.Text)
                    If opp = 2 Then firstnumberc = firstnumberc - Val(Display.Text)
                    If opp = 3 Then firstnumberc = firstnumberc * Val(Display.Text)
                    If opp = 4 Then
                        If Val(Display.Text) = 0 Then
                            eror = 1 : Display.Text = "Error" : ebox.Visible = False : Exit Sub
                        End If
                        firstnumberc = firstnumberc / Val(Display.Text)
                    End If
                    On Error GoTo 0
                End If
			End If
			
			
            ' The display now shows the accumulated total, not the entry just typed.
            If Trim(Label4.Text) = "Real" Then Display.Text = Str(firstnumber) Else Display.Text = Str(firstnumberc)
			scrolopen()
			runningtotal = 1
			runtotal = runtotal + 1
			blocker = 1
			dcount = digitcount
			functionsupport()
			openforinterest = 1
			' operation keeps the pending operator as a symbol, set from opp after the total has
			' been updated.
			Select Case opp
				Case 1
					operation = "+"
				Case 2
					operation = "-"
				Case 3
					operation = "*"
				Case 4
					operation = "/"
			End Select
			expbox()
		End If
		equal.Focus()
		Exit Sub
		
currfailure: 
		Display.Text = "Currency"
		ebox.Visible = False
		eror = 1
	End Sub
	
    Private Sub findlett()
        ' Leaves findletter at 1 if letter occurs anywhere in striing, and at 0 otherwise,
        ' including for an empty string.
        length = Len(striing)
        findletter = 0
        answer = 0
        For i = 1 To length
            If Mid(striing, i, 1) = letter Then
                answer = 1
            End If
            findletter = answer
        Next i
    End Sub
	
    Private Sub findpos()
        ' Each match overwrites answer, so findposition ends as the last occurrence. For "1.2.3"
        ' and "." it is 4, and it is 0 when the letter is absent.
        length = Len(striing)
        findposition = 0
        answer = 0
        For i = 1 To length
            If Mid(striing, i, 1) = letter Then
                answer = i
            End If
            findposition = answer
        Next i
    End Sub
	
	Private Sub papertape_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles papertape.DoubleClick
		' papertape.Text is handed to trimmer only while no error is showing.
		If eror = 0 Then trimmer(Me.papertape.Text)
	End Sub
	
	''' <summary>
	''' Cuts the last occurrence of z out of PTitem; for "%" everything after it is also dropped, so
	''' "12%x" becomes "12".
	''' </summary>
	Public Sub remlett(ByVal z As Object)
		striing = PTitem
		PTlength = Len(striing)
		callanswer = 0
		letter = z
		findlett()
		callanswer = findletter
		If callanswer = 1 Then
			callanswer3 = 0
			letter = z
			findpos()
			callanswer3 = findposition
			striing1 = Microsoft.VisualBasic.Left(striing, callanswer3 - 1)
			striing2 = Microsoft.VisualBasic.Right(striing, PTlength - callanswer3)
			If z = "%" Then striing2 = ""
			PTitem = striing1 & striing2
		End If
	End Sub
	
	''' <summary>
	''' Keeps only the text after the last occurrence of z, so a tape line ending "(s2 = 2" becomes
	''' " 2".
	''' </summary>
	Public Sub removeleft(ByVal z As Object)
		striing = PTitem
		PTlength = Len(striing)
		callanswer = 0
		letter = z
		findlett()
		callanswer = findletter
		If callanswer = 1 Then
			callanswer3 = 0
			letter = z
			findpos()
			callanswer3 = findposition
			PTitem = Microsoft.VisualBasic.Right(PTitem, PTlength - callanswer3)
		End If
	End Sub
	
	Public Sub trimmer(ByVal ppertape As Object)
		
		callanswer3 = 0
		PTitem = ppertape
		PTlength = Len((ppertape))
		' Strips a leading operator sign or a one-letter tag so that Val can read the number
		' behind it.
		If Microsoft.VisualBasic.Left(PTitem, 1) = "+" Or Microsoft.VisualBasic.Left(PTitem, 1) = "-" Or Microsoft.VisualBasic.Left(PTitem, 1) = "*" Or Microsoft.VisualBasic.Left(PTitem, 1) = "÷" Or Microsoft.VisualBasic.Left(PTitem, 1) = "d" Or Microsoft.VisualBasic.Left(PTitem, 1) = "q" Or Microsoft.VisualBasic.Left(PTitem, 1) = "v" Or Microsoft.VisualBasic.Left(PTitem, 1) = "^" Or Microsoft.VisualBasic.Left(PTitem, 1) = "i" Then PTitem = Microsoft.VisualBasic.Right(PTitem, PTlength - 1)
		If Microsoft.VisualBasic.Left(PTitem, 1) = "+" Or Microsoft.VisualBasic.Left(PTitem, 1) = "-" Or Microsoft.VisualBasic.Left(PTitem, 1) = "*" Or Microsoft.VisualBasic.Left(PTitem, 1) = "÷" Or Microsoft.VisualBasic.Left(PTitem, 1) = "d" Or Microsoft.VisualBasic.Left(PTitem, 1) = "q" Or Microsoft.VisualBasic.Left(PTitem, 1) = "v" Or Microsoft.VisualBasic.Left(PTitem, 1) = "^" Or Microsoft.VisualBasic.Left(PTitem, 1) = "i" Then PTitem = Microsoft.VisualBasic.Right(PTitem, PTlength - 1)
		' The order matters: the ")" is taken off before the cut at "=", so a statistics label
		' yields just its value.
		remlett("%")
		remlett(")")
		remlett("$")
		removeleft(":")
		removeleft("=")
		removeleft(",")
		' A line that parses to zero leaves the display unchanged. Val reads the number and stops
		' at a label left after it, such as "(m 1" or "(pi".
		If Val(PTitem) = 0 Then
			Exit Sub
		Else
            ' Str puts a leading space before non-negative numbers; Trim removes it before the
            ' value reaches the display.
            PTitem = Str(Val(PTitem))
			Display.Text = Trim(PTitem)
			expbox()
			digitcount = 1
		End If
		
	End Sub
	
	Private Sub Scrolltape_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Scrolltape.Scroll
		' Focus goes back to the equal button after the tape is scrolled.
		Scrolltape_Change(eventArgs.NewValue)
		equal.Focus()
	End Sub
	
	Private Function qualify(ByVal entry As Object) As Object
		If IsNumeric(Display.Text) Then
			qualify = 1
		Else
			qualify = 0
		End If
	End Function
	
	Private Sub Calculator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim accept As String
        Me.KeyPreview = True
		On Error GoTo ErrorHandler
			' Only the first field of Acceptance.txt is read. An exact match to the acceptance
			' sentence ticks the accept option; any other text, or any file error such as a
			' missing file, loads EULA.rtf and shows the dialog modally.
			FileOpen(1, "Acceptance.txt", OpenMode.Input, OpenAccess.Read)
			Input(1, accept)
			FileClose()
			If accept = "I accept the conditions." Then
                EULA1.EULAaccept.Checked = True
                EULA1.EULAdecline.Checked = False
			Else
				EULA1.RichTextBox1.LoadFile("EULA.rtf")
				EULA1.ShowDialog()
			End If
			On Error GoTo 0
			Exit Sub
ErrorHandler: 
			EULA1.RichTextBox1.LoadFile("EULA.rtf")
			EULA1.ShowDialog()
	End Sub
	
    ''' <summary>
    ''' Stores into runnervalue: plain numbers are rounded to Decimalplaces digits, while "E" forms
    ''' keep their exponent and have the fraction cut without rounding. With 2 places, "1.23456E+12"
    ''' gives psn 8 and decimalspot 2, so five fraction digits become "1.23E+12".
    ''' </summary>
    Private Sub dpforrunner(ByVal displaytext As Object)
        Dim decimalspot, psn, length As Short
        decimalspot = 0
        psn = 0
        Dim number, ending As String
        number = ""
        ending = ""
        callanswer = 0
        striing = displaytext
        letter = "E"
        findlett()
        callanswer = findletter
        If callanswer = 0 Then runnervalue = System.Math.Round(CDbl(displaytext), CInt(Decimalplaces.Text)) : Exit Sub
        length = Len(displaytext)
        psn = 0
        letter = "E"
        findpos()
        psn = findposition
        ending = Microsoft.VisualBasic.Right(displaytext, length - psn + 1)
        decimalspot = 0
        letter = "."
        findpos()
        decimalspot = findposition
        number = Microsoft.VisualBasic.Left(displaytext, decimalspot)
        ' A mantissa that already has fewer fraction digits than the setting is kept as it stands.
        If psn - decimalspot - 1 < Val(Decimalplaces.Text) Then runnervalue = displaytext : Exit Sub
        runnervalue = number & Mid(displaytext, decimalspot + 1, Val(Decimalplaces.Text)) & ending
    End Sub
	
	Public Sub formator()
		fixdecimal_Click()
		' Str prefixes a space to non-negative values, which is why each case starts with one; any
		' setting outside 0 to 15 leaves savver unchanged. With 2 places, 12345 formats as
		' "1.23E04".
		Select Case Str(CDbl(Decimalplaces.Text))
			Case " 0"
				savver = VB6.Format(DT, "0E-00")
			Case " 1"
				savver = VB6.Format(DT, "0.0E-00")
			Case " 2"
				savver = VB6.Format(DT, "0.00E-00")
			Case " 3"
				savver = VB6.Format(DT, "0.000E-00")
			Case " 4"
				savver = VB6.Format(DT, "0.0000E-00")
			Case " 5"
				savver = VB6.Format(DT, "0.00000E-00")
			Case " 6"
				savver = VB6.Format(DT, "0.000000E-00")
			Case " 7"
				savver = VB6.Format(DT, "0.0000000E-00")
			Case " 8"
				savver = VB6.Format(DT, "0.00000000E-00")
			Case " 9"
				savver = VB6.Format(DT, "0.000000000E-00")
			Case " 10"
				savver = VB6.Format(DT, "0.0000000000E-00")
			Case " 11"
				savver = VB6.Format(DT, "0.00000000000E-00")
			Case " 12"
				savver = VB6.Format(DT, "0.000000000000E-00")
			Case " 13"
				savver = VB6.Format(DT, "0.0000000000000E-00")
			Case " 14"
				savver = VB6.Format(DT, "0.00000000000000E-00")
			Case " 15"
				savver = VB6.Format(DT, "0.000000000000000E-00")
		End Select
	End Sub
	
	''' <summary>
	''' Works like dpforrunner, but reads Display.Text directly and writes the result to
	''' runnervalue.
	''' </summary>
	Public Sub remzero()
        Dim decimalspot, psn, length As Short
        Dim exponent As Integer
        decimalspot = 0
        psn = 0
        Dim number, ending As String
        number = ""
        ending = ""
        callanswer = 0
        striing = Display.Text
        letter = "E"
        findlett()
        callanswer = findletter
        If callanswer = 0 Then runnervalue = System.Math.Round(CDbl(Display.Text), CInt(Decimalplaces.Text)) : Exit Sub
        length = Len(Display.Text)
        psn = 0
        letter = "E"
        findpos()
        psn = findposition
        exponent = Val(Microsoft.VisualBasic.Right(Display.Text, length - psn - 1))
        ending = Microsoft.VisualBasic.Right(Display.Text, length - psn + 1)
        decimalspot = 0
        letter = "."
        findpos()
        decimalspot = findposition
        number = Microsoft.VisualBasic.Left(Display.Text, decimalspot)
        If psn - decimalspot - 1 < Val(Decimalplaces.Text) Then runnervalue = Display.Text : Exit Sub
        runnervalue = number & Mid(Display.Text, decimalspot + 1, Val(Decimalplaces.Text)) & ending
    End Sub
	
	Private Sub check100()
		On Error GoTo CE100fail
		goeror = 0
		If Math.Abs(Val(Display.Text)) >= 1.0E+100 Then Display.Text = "Re-enter." : goeror = 2 : Exit Sub
		On Error GoTo 0
		Exit Sub
		
CE100fail: 
		Display.Text = "Error"
		ebox.Visible = False
		eror = 1
	End Sub
	
	Private Sub expbox()
        Dim length As Integer
        If Decimalplaces.Text = 2 Then Exit Sub
        ebox.Visible = False
        ' After the reformat, ebox shows the text after the last "E". For "1.5E6" the length is 5
        ' and the E is at 4, so ebox shows "6".
        scientificnotation((Display.Text))
        striing = Display.Text
        length = Len(Display.Text)
        letter = "E"
        findlett()
        callanswer = findletter
        If callanswer = 1 Then ebox.Visible = True
        callanswer2 = 0
        letter = "E"
        findpos()
        callanswer2 = findposition
        ebox.Text = Microsoft.VisualBasic.Right(Display.Text, length - callanswer2)
    End Sub
	
	
	Private Sub scientificnotation(ByVal displaytext As Object)
		
		Dim exponentfound As Integer
		Dim pointfound As Integer
		
        ' Values of magnitude 999999 or less, and text that already has an exponent, are left as
        ' they are; CDbl raises an error on non-numeric text.
        If Math.Abs(CDbl(displaytext)) <= 999999 Then Exit Sub
		wiidth = Len(displaytext)
		striing = displaytext
		letter = "E"
		findlett()
		exponentfound = findletter
		' A number with a decimal point is rewritten only after the equals key has set equalsign,
		' which is cleared once it is used.
		If exponentfound = 1 Then Exit Sub
		letter = "."
		pointfound = 0
		findlett()
		pointfound = findletter
		Select Case pointfound
			Case 0
				pointassign(pointfound)
			Case 1
                If equalsign = 1 Then pointassign(pointfound) : equalsign = 0
		End Select
	End Sub
	
	Private Sub pointassign(ByVal pointanswer As Object)
		
		Dim i As Integer
        Dim decimalspot As Integer
        Dim undecimalstring As String
		Dim istring As Integer
		Dim pre, post As String
		' Relies on wiidth matching the length of Display.Text, as scientificnotation sets it just
		' before this call.
		i = wiidth
		Select Case Microsoft.VisualBasic.Left(Display.Text, 1)
			Case " "
				Display.Text = Microsoft.VisualBasic.Right(Display.Text, wiidth - 1)
				wiidth = wiidth - 1
				i = i - 1
		End Select
		
		' Removing the point leaves i as the count of characters before it. For "-1234567.5" this
		' gives "-12345675" with i = 8.
		If pointanswer = 1 Then
			callanswer2 = 0
			striing = Display.Text
			letter = "."
			findpos()
			i = findposition
			
			Display.Text = Microsoft.VisualBasic.Left(Display.Text, i - 1) & Microsoft.VisualBasic.Right(Display.Text, wiidth - i)
			wiidth = wiidth - 1
			i = i - 1
		End If
		
		Select Case Microsoft.VisualBasic.Left(Display.Text, 1)
			Case "-", "+"
				decimalspot = 2
			Case Else
				decimalspot = 1
		End Select
		'decimal spot = 1 if Display.Text is positive
		'decimal spot = 2 if Display.Text is negative
		'decimal spot is potential spot for decimal point
		
		undecimalstring = Str(i - decimalspot)
		Select Case Microsoft.VisualBasic.Left(undecimalstring, 1)
			Case " "
				istring = Len(undecimalstring)
				undecimalstring = Microsoft.VisualBasic.Right(undecimalstring, istring - 1)
		End Select
		pre = Microsoft.VisualBasic.Left(Display.Text, decimalspot)
		post = Microsoft.VisualBasic.Right(Display.Text, wiidth - decimalspot)
		Display.Text = pre & "." & post & "E" & undecimalstring
		
	End Sub
	
	Private Sub ebox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ebox.TextChanged
		
	End Sub
End Class
