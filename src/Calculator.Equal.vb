' Runs the calculator's equals key, its interest and power keys, and the redraw of the paper tape.
' The power and interest keys check the display with Qualify and check100, write a line into
' tapelist at rw, and call writeout and scrolopen. Each then folds the entry into firstnumber
' (Real mode) or firstnumberc (currency mode) and sets operation. equal_Click applies the pending
' operation to the second operand and writes the operand, separator, result, statistics and blank
' lines. Unless Konstanttrap is 1, it then clears the shared entry state. Scrolltape_Change
' rebuilds papertape from tapelist, wrapping entries longer than 28 characters onto two rows.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Calculator
    Inherits System.Windows.Forms.Form
    '--------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------
    '-----------------------------------------------------------------------
    '-----------------------------------------------------------------------

    Private Sub Scrolltape_Change(ByVal newScrollValue As Integer)
        ' Value ends as the index of the lowest entry shown, and savescroll shifts the window
        ' upward when negative. With rw = 40 and a scroll value of 0, Value = 39 and topp starts
        ' at 16, which is 24 entries.
        Dim Value As Integer
        On Error GoTo error_handler
        Dim loopsaver As Integer
        Dim savescroll As Integer
        savescroll = Scrolltape.Value
        ' togle is cleared on every call, so the check after the rebuild block can only fire when
        ' the rebuild ran and set it again.
        togle = 0
        loopsaver = 0
        ' The box is only rebuilt when rw plus the wrap count left over from the last call passes
        ' 24 rows. Otherwise the list is left as it is.
        If rw + inck > 24 Then
            inck = 0
            ' cover is the row width. An entry longer than cover + 1 takes two rows, so each one
            ' uses up an extra row of the 24.
            cover = 27
            papertape.Items.Clear()
            topp = rw - 1 - 23 + savescroll
            Value = rw - 1 + savescroll
            If topp < 0 Then topp = 0
            ' Walks upward from the newest entry, counting wrapped entries in inck. Each wrap that
            ' pushes past 23 rows moves topp down by one, so the window still fits.
            For i = Value To topp Step -1
                wiidth = Len(tapelist(i))
                If wiidth > cover + 1 Then
                    inck = inck + 1
                    If Value + inck > 23 Then
                        topp = topp + 1
                    End If
                End If
                If i <= topp Then
                    ' i below topp means the last wrap just moved topp past this wrapped entry.
                    ' topp is moved back onto it, and loopsaver = 1 marks that only its second row
                    ' fits.
                    If i < topp Then
                        loopsaver = 1
                        topp = topp - 1
                    End If
                    Exit For
                End If
            Next i
            '---------------------------------------------------------------
            Scrolltape.Minimum = -(rw + overlongs - (overlongs - inck) - 24)

            If topp = 0 Then togle = 1
            For i = topp To Value
                wiidth = Len(tapelist(i))
                If wiidth > cover + 1 Then
                    ' For the partly visible top entry, the head row is skipped and only the tail
                    ' row is added.
                    If i = topp And loopsaver = 1 Then
                    Else
                        papertape.Items.Add(VB.Left(tapelist(i), cover))
                    End If
                    spacer = ""
                    ' Pads the tail so it ends at column cover: cover - (wiidth - cover) spaces. A
                    ' 35-character entry gives an 8-character tail after 19 spaces.
                    For j = 1 To cover - (wiidth - cover)
                        spacer = spacer & " "
                    Next j
                    papertape.Items.Add(spacer & VB.Right(tapelist(i), wiidth - cover))
                Else
                    papertape.Items.Add(tapelist(i))
                End If
            Next i
            ' When the window starts at the first entry and fewer than 23 rows are used, entry
            ' Value + 1 is also shown, cut to cover characters.
            If togle = 1 And Value - topp + inck < 23 Then
                papertape.Items.Add(VB.Left(tapelist(Value + 1), cover))
            End If
        End If

        ' In that same case the scroll range is widened by one, so the extra entry can be reached.
        If togle = 1 And Value - topp + inck < 23 Then
            Scrolltape.Minimum = Scrolltape.Minimum - 1
            togle = 0
        End If
        On Error GoTo 0
        Exit Sub
' Any runtime error inside the rebuild ends here, leaving the list as far as it got.
error_handler:
        Display.Text = "error."

    End Sub
    ''' <summary>
    ''' Acts only when openforinterest is 1. It takes the running value as the principal, forces
    ''' currency mode with 2 decimals, and annotates the previous tape line. It then calls
    ''' plus_Click with closepare set, and reads the rate from firstnumberc afterwards.
    ''' </summary>
    Private Sub Interest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Interest.Click
        If openforinterest <> 1 Then
            equal.Focus()
            Exit Sub
        End If
        scrll = -1
        mean_Click(mean, New System.EventArgs())
        response = 0
        ' A zero result from Qualify rejects the entry; the display shows Re-enter and focus goes
        ' back to equal.
        response = Qualify(Display.Text)
        If response = 0 Then
            Display.Text = "Re-enter."
            operationexecute = 1
            decimalcount = 0
            equal.Focus()
            Exit Sub
        End If
        Call check100()
        If goeror = 2 Then
            operationexecute = 1
            decimalcount = 0
            equal.Focus()
            Exit Sub
        End If
        If eror <> 0 Then
            equal.Focus()
            Exit Sub
        End If
        ' Decimalplaces "2" means the currency accumulator is in use, so the principal comes from
        ' firstnumberc; otherwise from firstnumber. The source is zeroed either way.
        If Decimalplaces.Text = "2" Then
            principle = CType(firstnumberc, Decimal)
            firstnumberc = 0
        Else
            principle = CType(firstnumber, Decimal)
            firstnumber = 0
        End If
        Decimalplaces.Text = "2"
        Label4.Text = "Currency"
        If preprint = 0 Then
            If closepare = 0 Then
                If memread = 1 Then memred = "     (mem)"
                If pii = 1 Then memred = "       (pi)"
                If rw > 0 Then
                    pplace = CType(rw - 1, Short)
                Else
                    pplace = 0
                End If
                ' With more than one entry totalled, the principal is appended as "prin. = $". A
                ' single entry gets a $ prefix and the word principal.
                If runtotal > 1 Then
                    tapelist(pplace) = tapelist(pplace) & "   prin. = $" & principle
                Else
                    tapelist(pplace) = "$" & tapelist(pplace) & "  principal" & memred
                End If
                pii = 0
                memread = 0
                memred = ""
            End If
        End If
        runningtotal = 0
        runtotal = 0
        ' closepare is set to 1 just before plus_Click. The rate line below is only written if
        ' closepare is back to 0 after that call.
        closepare = 1
        Call plus_Click(plus, New System.EventArgs())
        'to trick plus on closepare


        rate_Renamed = CType(firstnumberc, Decimal)
        ' operation "i" selects the compound branch in equal_Click, principle * (1 + rate/100) ^
        ' periods. For 1000 at 5 for 2 periods that gives 1102.50.
        operation = "i"
        If preprint = 0 Then
            If closepare = 0 Then
                If memread = 1 Then memred = "     (mem)"
                If pii = 1 Then memred = "       (pi)"
                If runningtotal = 0 Then
                    tapelist(rw) = "" & Str(rate_Renamed) & "% interest rate" & memred
                Else
                    tapelist(rw) = "" & Str(rate_Renamed) & "% interest rate" & memred
                End If
                pii = 0
                memread = 0
                memred = ""
                writeout()
                rw = rw + 1
                Call scrolopen()
            End If
        End If
        equal.Focus()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Decimalplaces is normalised before any rounding uses it. The key does nothing while an
    ''' interest calculation is pending.
    ''' </summary>
    Private Sub ythpower_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ythpower.Click
        Call fixdecimal_Click()
        If operation = "i" Then Exit Sub
        If scrll <> 0 Then
            scrll = -1
            mean_Click(mean, New System.EventArgs())
        End If
        ' With a running total and directed at 0, the work goes to director. Only the pending
        ' operation is switched to ^, and directed is cleared.
        If directed = 0 And runningtotal = 1 Then
            Call director()
            operation = "^"
            directed = 0
            Exit Sub
        End If
        response = 0
        response = Qualify(Display.Text)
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
        If eror <> 0 Then
            equal.Focus()
            Exit Sub
        End If
        oppar = 0
        If preprint = 0 Then
            If closepare = 0 Then
                ' The memory tag carries the slot number from memset.
                If memread = 1 Then memred = "     (m" & Str(memset) & ")"
                If pii = 1 Then memred = "       (pi)"
                ' The first operand is written indented; later ones carry a "^ " prefix.
                If runningtotal = 0 Then
                    tapelist(rw) = "   " & Display.Text & memred
                Else
                    tapelist(rw) = "^ " & Display.Text & memred
                End If
                pii = 0
                memread = 0
                memred = ""
                Call writeout()
                rw = rw + 1
                Call scrolopen()
            End If
        End If
        closepare = 0
        preprint = 0
        ' On the first operand both accumulators take the display value, but the currency copy
        ' only does so when its magnitude is at most 1e15 (otherwise 0).
        If runningtotal = 0 Then
            firstnumber = CDbl(Display.Text)
            If System.Math.Abs(CDbl(Display.Text)) <= 1.0E+15 Then
                firstnumberc = CDbl(Display.Text)
            Else
                firstnumberc = 0
            End If
        Else
            ' Reached only with directed nonzero. The total is raised to the entry, so 2 then 3
            ' gives 8.
            firstnumber = firstnumber ^ CDbl(Display.Text)
            If System.Math.Abs(firstnumber) <= 1.0E+15 Then
                firstnumberc = firstnumberc ^ CDbl(Display.Text)
            Else
                firstnumberc = 0
            End If
            Display.Text = Str(firstnumber)
        End If
        runningtotal = 1
        runtotal = runtotal + 1
        ' dcount keeps the digit count before digitcount is set to 1 for the next entry.
        dcount = digitcount
        Call functionsupport()
        operation = "^"
        digitcount = 1
        Call expbox()
        equal.Focus()
        Exit Sub
    End Sub
    Private Sub equal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles equal.Click
        ' In regression modes the key only dispatches. changeenter picks which regression routine
        ' runs.
        If operation = "reg" And changeenter = 0 Then
            Call regression_Click(noSender, noEventArgs)
            Exit Sub
        End If
        If operation = "Mreg" And changeenter = 0 Then
            Call multipleregression_Click(noSender, noEventArgs)
            Exit Sub
        End If
        If operation = "reg" And changeenter = 1 Then
            Call regression2()
            Exit Sub
        End If
        If operation = "Mreg" And changeenter = 1 Then
            Call regressionMultiple()
            Exit Sub
        End If
        If equation <> "" Then
            Call ENTER_Click(noSender, noEventArgs)
        End If
        If Not IsNumeric(Display.Text) Then Exit Sub
        response = 0
        response = Qualify(Display.Text)
        If response = 0 Then
            ' A display that Qualify rejects but whose value is 0 is ignored silently; any other
            ' rejected value shows Re-enter.
            If Val(Display.Text) = 0 Then Exit Sub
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
        ' fntrap and fntrapc hold the accumulators, so in constant mode they can be restored at
        ' the end and the next = starts from the same first operand.
        fntrap = firstnumber
        fntrapc = firstnumberc
        ' DT and answerc start as the accumulators, so when no second operand was typed the
        ' running value becomes the result.
        DT = firstnumber
        answerc = firstnumberc
        If eror = 0 Then
            If opec = 1 Then ' **** eq.click
                ' With precent nonzero, secondnumber and secondnumberc keep their stored values
                ' instead of being read from the display.
                If precent = 0 Then
                    If Trim(Label4.Text) = "Real" Then
                        secondnumber = CDbl(Display.Text)
                    Else
                        On Error GoTo errorhandler
                        secondnumberc = CDbl(Display.Text)
                        On Error GoTo 0
                    End If
                End If
                If closepare = 1 Or preprint = 1 Then
                    'this is closepare not performing on an equal sign. it carries out the first replace by entering = over and over
                    gg = digitcount
                    ' Zeroing digitcount skips writing the operand line below. gg holds the count,
                    ' which is restored before the arithmetic.
                    digitcount = 0
                End If
                If digitcount <> 0 Then
                    ' With interest pending, memred shows the interest earned, principal times
                    ' growth minus principal. At 1000, 5% and 2 periods that is 102.50, taken from
                    ' stump after processnumber.
                    If rate_Renamed <> 0 Then
                        runner2 = Str(-principle + principle * (1 + (rate_Renamed / 100)) ^ secondnumberc)
                        Call processnumber(runner2)
                        memred = " pds. (= $" & stump & ")"
                    End If
                    If Trim(Label4.Text) = "Real" Then
                        Call processnumber(Str(secondnumber))
                    Else
                        Call processnumber(Str(secondnumberc))
                    End If
                    runner2 = stump
                    ' Later tags overwrite earlier ones: pi wins over memory, and memory wins over
                    ' the percent tags.
                    If precent = 2 Then memred = "%" & "    (= " & runner2 & ")"
                    If precent = 1 Then memred = "%"
                    If memread = 1 Then memred = "     (m" & Str(memset) & ")"
                    If pii = 1 Then memred = "       (pi)"
                    ' Modes 5 and 6 append the entry to meendata and meddata at the new meancount.
                    ' tapeback then replaces the previous tape line.
                    If getmean = 5 And opp = 1 Then
                        meancount = meancount + 1.0#
                        meendata(meancount) = CDbl(Display.Text)
                        meddata(meancount) = meendata(meancount)
                        medianmaker()
                        tapelist(rw - 1) = tapeback
                    End If
                    If getmean = 6 And opp = 1 Then
                        meancount = meancount + 1.0#
                        meendata(meancount) = CDbl(Display.Text)
                        meddata(meancount) = meendata(meancount)
                        modemaker()
                        tapelist(rw - 1) = tapeback
                    End If
                    If (getmean = 1 Or getmean = 2 Or getmean = 3 Or getmean = 4) And opp = 1 Then
                        tapelist(rw - 1) = tapeback
                        meancount = meancount + 1.0#
                        ' firstnumber (firstnumberc outside Real mode) holds the running sum of the
                        ' earlier entries, so adding the current one gives the mean. For 2, 4 and 9
                        ' that is 15 / 3 = 5.
                        meen = (IIf(Trim(Label4.Text) = "Real", firstnumber, firstnumberc) + CDbl(Display.Text)) / meancount
                        ' The rms divides the running sum of squares by the count. If
                        ' firstnumbersquared held 9 and 4 is entered with meancount 2, rms =
                        ' sqrt(25/2) ≈ 3.54.
                        firstnumbersquared = firstnumbersquared + (CDbl(Display.Text) ^ 2)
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
                        ' Starts with the current entry's squared deviation, then reads the
                        ' meancount - 1 earlier tape lines. Each has its first character dropped
                        ' and the rest is parsed with Val. For 2, 4, 9: mean 5, sum 26, population
                        ' variance 8.67, sample variance 13.
                        sumdeviations = (meen - CDbl(Display.Text)) ^ 2
                        For iii = rw - 1 To rw - meancount + 1 Step -1
                            length = CShort(Len(tapelist(iii)))
                            quad2 = VB.Right(tapelist(iii), length - 1)
                            sumdeviations = sumdeviations + (Val(quad2) - meen) ^ 2
                        Next iii
                        variance = sumdeviations / meancount
                        ' A single entry has no sample variance, so it is set to 0 rather than
                        ' divided by zero.
                        If meancount > 1 Then samplevariance = sumdeviations / (meancount - 1) Else samplevariance = 0
                        stddev = variance ^ (1 / 2)
                        samplestddev = samplevariance ^ (1 / 2)
                        'for sample formula check wwwhoward.edu/calculat/grapher.htm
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
                    ' In constant mode the line gets a K before the operator. operation is changed
                    ' only while the line is built, then restored. Division is shown as ÷.
                    If operation <> "/" Then
                        If Konstanttrap = 1 Then
                            operationhold = operation
                            operation = "K" & operation
                        End If
                        tapelist(rw) = operation & " " & Display.Text & memred
                        If Konstanttrap = 1 Then operation = operationhold
                    Else
                        If Konstanttrap = 0 Then
                            tapelist(rw) = "÷  " & Display.Text & memred
                        Else
                            tapelist(rw) = "K÷  " & Display.Text & memred
                        End If
                    End If
                    pii = 0
                    memread = 0
                    memred = ""
                    Call writeout()
                    rw = rw + 1
                    Call scrolopen()
                End If
                ' Only these operators compute a new value; any other leaves DT as set above.
                If operation = "+" Or operation = "-" Or operation = ")" Or operation = "*" Or operation = "/" Or operation = "^" Or operation = "i" Then
                    'to stop nasty out of memory error
                    If closepare = 1 Or preprint = 1 Then
                        digitcount = gg
                    End If
                    If digitcount > 0 Then
                        If Trim(Label4.Text) = "Real" Then
                            dtdt = 1
                            If operation = "*" Then DT = firstnumber * secondnumber
                            If operation = "-" Then DT = firstnumber - secondnumber
                            If operation = "+" Then DT = firstnumber + secondnumber
                            If operation = "^" Then DT = firstnumber ^ secondnumber
                            If operation = "i" Then DT = principle * ((1 + (rate_Renamed / 100)) ^ secondnumber)
                            If operation = ")" Then DT = firstnumber
                            ' Division by zero shows Error, sets eror and leaves before any result
                            ' line is written.
                            If operation = "/" Then
                                If secondnumber <> 0 Then
                                    DT = firstnumber / secondnumber
                                Else
                                    Display.Text = "Error"
                                    ebox.Visible = "false"
                                    eror = 1
                                    Exit Sub
                                End If
                            End If
                        Else
                            dtdt = 1
                            ' Any runtime error in the currency arithmetic jumps to errorhandler.
                            ' The currency result is then copied into DT so later steps see one
                            ' value.
                            On Error GoTo errorhandler
                            If operation = "*" Then answerc = firstnumberc * secondnumberc
                            If operation = "-" Then answerc = firstnumberc - secondnumberc
                            If operation = "+" Then answerc = firstnumberc + secondnumberc
                            If operation = "^" Then answerc = firstnumberc ^ secondnumberc
                            If operation = "i" Then answerc = principle * ((1 + (rate_Renamed / 100)) ^ secondnumberc)
                            If operation = ")" Then answerc = firstnumberc
                            If operation = "/" Then
                                If secondnumberc <> 0 Then
                                    answerc = firstnumberc / secondnumberc
                                Else
                                    Display.Text = "Error"
                                    ebox.Visible = "false"
                                    eror = 1
                                    Exit Sub
                                End If
                            End If
                            On Error GoTo 0
                            DT = answerc
                        End If

                    End If
                End If
                ' When no arithmetic ran and DT is 0, the display value itself becomes the result.
                ' dtdt is cleared for the next call.
                If DT = 0 And dtdt = 0 Then
                    DT = CDbl(Display.Text)
                End If
                dtdt = 0
                If Trim(Label4.Text) = "Real" Then
                    If rate_Renamed = 0 Then
                        ' In Real mode, magnitudes over 1,000,000 or nonzero below 0.01 go to
                        ' formator. Others are rounded, so 12.3456 with 2 places becomes 12.35.
                        If System.Math.Abs(DT) > 1000000 Or (System.Math.Abs(DT) > 0 And System.Math.Abs(DT) < 0.01) Then
                            Call formator()
                        Else
                            savver = Str(System.Math.Round(DT, CInt(Decimalplaces.Text)))
                        End If
                    End If
                Else
                    savver = Str(System.Math.Round(answerc, CInt(Decimalplaces.Text)))
                End If
                Display.Text = Str(DT)
                ' With interest pending, the display shows the rounded savver rather than the raw
                ' DT.
                If rate_Renamed <> 0 Then Display.Text = CDbl(savver)
                ' closepar (not closepare) at 0 writes the separator, result, any statistics lines
                ' and a blank line.
                If closepar = 0 Then
                    tapelist(rw) = "   -----------"
                    rw = rw + 1
                    Call scrolopen()
                    If precent = 3 Then
                        memred = " %"
                    Else
                        memred = ""
                    End If
                    If rate_Renamed <> 0 Then
                        front = "=   $ "
                        memred = "   balance."
                    Else
                        front = "=   "
                    End If
                    ' Every statistics mode tags the result with the entry count X.
                    If getmean = 1 Or getmean = 2 Or getmean = 3 Or getmean = 4 Or getmean = 5 Or getmean = 6 Then memred = "    (X = " & Str(meancount) & ")"
                    tapelist(rw) = front & savver & memred
                    Call writeout()
                    rw = rw + 1
                    Call scrolopen()
                    ' In modes 1 to 4 the display ends showing the statistic, with the sample
                    ' variance and deviation rather than the population ones.
                    If getmean = 1 Then Display.Text = Str(meen)
                    If getmean = 2 Then Display.Text = Str(samplevariance)
                    If getmean = 3 Then Display.Text = Str(samplestddev)
                    If getmean = 4 Then Display.Text = Str(meensqrd)
                    memred = ""
                    front = ""
                    If (getmean = 2 Or getmean = 3) Then
                        tapelist(rw) = samplestats
                        quad3 = ""
                        quad2 = ""
                        ' Rereads the entries from rw - 3 down, past the separator and result
                        ' lines, and lists those more than two population deviations from the
                        ' mean. For 2, 4, 9 the bounds are about -0.89 to 10.89, so none are
                        ' listed.
                        For i = rw - 3 To rw - meancount - 2 Step -1
                            length = CShort((Len(tapelist(i))))
                            quad2 = VB.Right(tapelist(i), length - 1)
                            If Val(quad2) > meen + (stddev * 2) Or Val(quad2) < meen - (stddev * 2) Then quad3 = quad3 & " " & Str(Val(quad2))
                        Next i
                        If quad3 <> "" Then
                            rw = rw + 1
                            tapelist(rw) = "   chk data: " & quad3
                        End If
                        Call writeout()
                        rw = rw + 1
                        Call scrolopen()
                    End If
                    tapelist(rw) = "  "
                    Call writeout()
                    rw = rw + 1
                    Call scrolopen()
                    listrow = listrow + 3
                    ' Outside constant mode, all pending-operation state is cleared so the next
                    ' entry starts a new calculation. In constant mode the operation and rate
                    ' carry over.
                    If Konstanttrap = 0 Then
                        finished = 1
                        opec = 0
                        runningtotal = 0
                        runtotal = 0
                        operation = ""
                        digitcount = 0
                        rate_Renamed = 0
                        precent = 0
                        openforinterest = 0
                    End If
                    firstnumbersquared = 0
                End If
                ' These resets happen whether or not closepar was 0.
                decimalcount = 0
                meancount = 0
                lockout = 0
                closepare = 0
                blocker = 0
            End If
            closepar = 0
            preprint = 0
            sumdeviations = 0
            meancount = 0
            meen = 0
            equalsign = 1
            Call expbox()
        End If
        ' In constant mode the saved accumulators are put back and closekonstant is raised.
        If Konstanttrap = 1 Then
            firstnumber = fntrap
            firstnumberc = fntrapc
            operationexecute = 1
            closekonstant = 1
        End If
        Exit Sub
' Reached only from the currency conversion or arithmetic. It shows "Currency" and clears the
' percent and memory flags.
errorhandler:
        Display.Text = "Currency"
        ebox.Visible = "false"
        precent = 0
        memread = 0
        eror = 1
    End Sub
    ''' <summary>
    ''' Forces Decimalplaces to a whole number from 0 to 15, the digit range Math.Round accepts.
    ''' Non-numeric text becomes 6, "3.7" becomes 3, "-2" becomes 0 and "20" becomes 15.
    ''' </summary>
    Private Sub fixdecimal_Click()
        If Not IsNumeric(Decimalplaces.Text) Then Decimalplaces.Text = "6"
        If Val(Decimalplaces.Text) < 0 Then Decimalplaces.Text = "0"
        If VB.Int(Val(Decimalplaces.Text)) <> Val(Decimalplaces.Text) Then Decimalplaces.Text = Str(VB.Int(Val(Decimalplaces.Text)))
        Decimalplaces.Text = CStr(Val(Decimalplaces.Text))
        If CDbl(Decimalplaces.Text) > 15 Then Decimalplaces.Text = "15"
    End Sub

End Class
