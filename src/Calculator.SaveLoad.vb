' Handles keypad editing, saving and reloading the calculator's working state, and redrawing the
' paper-tape list. SaveMemory_Click writes memory slots, summary data, X/Y and regression arrays,
' the operation stack and many scalars and control texts to a text file in a fixed order, and
' loadLoad_Click reads them back in exactly that order, so both sequences must always change
' together. Each array count (meancount, n1, n2, stackpost) is written before its array so the
' loader knows how many lines follow. The handlers share form-level flags such as eror, digitcount
' and operationexecute. writeout rebuilds the tape from tapelist up to rw, and scrolopen then
' sizes the scrollbar to match.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Partial Public Class Calculator
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls are declared WithEvents so the Handles clauses on the event procedures can attach
    ''' to them.
    ''' </summary>
    Public WithEvents ythpower As System.Windows.Forms.Button
    Public WithEvents trigfunction As System.Windows.Forms.Button
    Public WithEvents percent As System.Windows.Forms.Button
    Public WithEvents constants_Renamed As System.Windows.Forms.Button
    Public WithEvents Decimalplaces As System.Windows.Forms.TextBox
    Public WithEvents Scrolltape As System.Windows.Forms.VScrollBar
    Public WithEvents Mem As System.Windows.Forms.ListBox
    Public WithEvents papertape As System.Windows.Forms.ListBox
    Public WithEvents ClearList As System.Windows.Forms.Button
    Public WithEvents equal As System.Windows.Forms.Button
    Public WithEvents plus As System.Windows.Forms.Button
    Public WithEvents minus As System.Windows.Forms.Button
    Public WithEvents times As System.Windows.Forms.Button
    Public WithEvents divide As System.Windows.Forms.Button
    Public WithEvents Display As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Does nothing while eror is nonzero; otherwise it flips the sign by string comparison rather
    ''' than numeric parsing, so "5" compares greater than "0" and becomes "-5", while "-5" compares
    ''' less than "0" and loses its first character.
    ''' </summary>
    Private Sub plusminus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles plusminus.Click
        If eror = 0 Then
            wiidth = Len(Display.Text)
            Display.Text = Trim(Display.Text)
            ' A leading point gets a zero first, so ".5" becomes "0.5" and then compares greater
            ' than "0", giving "-0.5".
            If VB.Left(Display.Text, 1) = "." Then Display.Text = "0" & Display.Text

            Select Case Display.Text
                Case "0"
                    If VB.Left(Display.Text, 1) = "-" Then
                        Display.Text = VB.Right(Display.Text, wiidth - 1)
                    Else
                        Display.Text = "-" & Display.Text
                    End If
                Case "."
                    Display.Text = "-."
                Case ""
                    Display.Text = "-"
                Case Is > "0"
                    Display.Text = "-" & Display.Text
                ' The width used here was measured before trimming, and the "-" sorts below "0",
                ' so "-" becomes "" and "-." becomes ".".
                Case Is < "0"
                    Display.Text = VB.Right(Display.Text, wiidth - 1)
                Case "-"
                    Display.Text = ""
                Case "-."
                    Display.Text = "."

            End Select

        End If
        equal.Focus()

    End Sub

    ''' <summary>
    ''' Runs before a digit is appended; finished and operationexecute each clear the display so the
    ''' new digit starts a fresh number instead of extending the last result.
    ''' </summary>
    Private Sub inputsupport()

        ' While the checkbox is unchecked, input is refused by setting eror and blanking the
        ' display.
        If Not EULA1.EULAaccept.Checked Then 'allow click on EULA checkbutto
            eror = 1
            Display.Text = ""
        Else
            If finished = 1 Then
                zero()
                finished = 0
            End If

            If operationexecute = 1 Then
                Display.Text = ""
                operationexecute = 0
            End If

            If digitcount = 0 Then
                Display.Text = ""
            End If

            digitcount = digitcount + 1
            follower = 0
            preprint = 0

            ' With Option Strict Off the string "false" is converted to the Boolean False.
            ebox.Visible = "false"

            equal.Focus() 'return focus to apply to all further command
        End If
    End Sub

    ''' <summary>
    ''' Clears the tape and then ends the program with End, which stops execution at once without
    ''' saving.
    ''' </summary>
    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click

        Call ClearList_Click(ClearList, New System.EventArgs())

        End

    End Sub

    ''' <summary>
    ''' Saves the state to the data file first, then ends the program.
    ''' </summary>
    Private Sub Exit2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Exit2.Click

        Call SaveMemory_Click(noSender, noEventArgs)

        End
    End Sub

    ''' <summary>
    ''' Writes one value per line with file number 1; the open is the only step under the handler at
    ''' 7.
    ''' </summary>
    Public Sub SaveMemory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveMemory.Click

        'C: on standard drive; qv inBASIC 5.0

            On Error GoTo 7               '7 prints an error message if not in place.

            ' The relative name resolves against the current working directory, and Output mode
            ' replaces any earlier file.
            FileOpen(1, "papertape calculator data.txt", OpenMode.Output)
            ' Error trapping stops here, so a failure during the writes is not caught by the
            ' handler at 7.
            On Error GoTo 0
            For i = 0 To 9  'mem
                PrintLine(1, memory(i))
            Next i

            ' The count goes out before its pairs so the loader can size its loop; with a count of
            ' zero no pairs follow.
            PrintLine(1, meancount) 'sumary stats in f2 list

            If (Not (meancount = 0)) Then
                For i = 1 To meancount
                    PrintLine(1, meendata(i))
                    PrintLine(1, meddata(i))
                Next i
            End If

            ' All three counts are written before any of their arrays, which the loader relies on
            ' to read them in the same order.
            PrintLine(1, n1) 'n1 X & Y memory
            PrintLine(1, n2)  'n2 regression memory
            PrintLine(1, stackpost) 'pointer position in stack.

            If (Not (n1 = 0)) Then
                For i = 1 To n1 'x y memory
                    PrintLine(1, Xinput(i))
                    PrintLine(1, Yinput(i))
                Next i
            End If

            If (Not (n2 = 0)) Then
                For i = 1 To n2 'X1 X2 Y2 regression memory
                    PrintLine(1, X1input(i))
                    PrintLine(1, X2input(i))
                    PrintLine(1, Y2input(i))
                Next i
            End If

            ' Each stack entry takes five consecutive lines, so stackpost of 3 writes 15 lines.
            For i = 1 To stackpost 'stack
                PrintLine(1, stack(i))
                PrintLine(1, stackrt(i))
                PrintLine(1, stackdigitcount(i))
                PrintLine(1, stackop(i))
                PrintLine(1, stackfirst(i))
            Next i

            PrintLine(1, a)
            PrintLine(1, b)
            PrintLine(1, a2)
            PrintLine(1, b1)
            PrintLine(1, b2)
            PrintLine(1, m)
            PrintLine(1, Decimalplaces.Text)
            PrintLine(1, firstnumber)
            PrintLine(1, meen)
            PrintLine(1, sumdeviations)
            PrintLine(1, runningtotal)
            PrintLine(1, opp)
            ' An empty operation is stored as "z", and the loader turns "z" back into an empty
            ' string.
            PrintLine(1, IIf(operation = "", "z", operation))
            PrintLine(1, tapeback)
            PrintLine(1, firstnumbersquared)
            PrintLine(1, Display.Text)
            PrintLine(1, trigfunction.Text)
            PrintLine(1, Conversion_Renamed.Text)
            PrintLine(1, constants_Renamed.Text)
            PrintLine(1, decimalcount)
            PrintLine(1, digitcount)
            PrintLine(1, operationexecute)
            ' sumdeviations, meen and the two regression texts are written twice; the loader reads
            ' the same positions, so removing one copy would shift every later value.
            PrintLine(1, sumdeviations)
            PrintLine(1, finished)
            PrintLine(1, firstnumberc)
            PrintLine(1, regression.Text)
            PrintLine(1, multipleregression.Text)
            PrintLine(1, secondnumber)
            PrintLine(1, secondnumberc)
            PrintLine(1, answerc)
            PrintLine(1, ebox.Visible)
            PrintLine(1, meen)
            PrintLine(1, oppar)
            PrintLine(1, regression.Text)
            PrintLine(1, multipleregression.Text)
            PrintLine(1, mean.Text)

            ' One is subtracted before writing and the loader reads the value back as it is, so a
            ' scrll of 5 comes back as 4.
            PrintLine(1, scrll - 1) 'scroll value 

            ' FileClose with no arguments closes every file opened with FileOpen.
            FileClose()
            equal.Focus()

        Exit Sub

7:      Display.Text = "No C: drive"
        eror = 1

    End Sub

    ''' <summary>
    ''' Opening the menu triggers a load at once by forwarding to the click handler.
    ''' </summary>
    Public Sub loadLoad_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Loadload.Popup

        loadLoad_Click(eventSender, eventArgs)

    End Sub

    ''' <summary>
    ''' Mirrors SaveMemory_Click line for line, using file number 1.
    ''' </summary>
    Public Sub loadLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Loadload.Click

        'C: on standard drive; qv inBASIC 5.0

            On Error GoTo 7               '7 prints an error message if not in place.

            ' The relative file name resolves against the current working directory, so it must
            ' match SaveMemory_Click. The open and every read are covered by the handler at 7,
            ' which closes the file, until error trapping is switched off after the last read.
            FileOpen(1, "papertape calculator data.txt", OpenMode.Input)
            For i = 0 To 9  'mem
                Input(1, memory(i))
            Next i

            ' meancount is read and then used straight away as the loop bound for the pairs that
            ' follow it.
            Input(1, meancount)

            If (Not (meancount = 0)) Then
                For i = 1 To meancount
                    Input(1, meendata(i))
                    Input(1, meddata(i))
                Next i
            End If

            Input(1, n1)
            Input(1, n2)
            Input(1, stackpost)

            If (Not (n1 = 0)) Then
                For i = 1 To n1
                    Input(1, Xinput(i))
                    Input(1, Yinput(i))
                Next i
            End If
            If (Not (n2 = 0)) Then
                For i = 1 To n2
                    Input(1, X1input(i))
                    Input(1, X2input(i))
                    Input(1, Y2input(i))
                Next i
            End If
            For i = 1 To stackpost
                Input(1, stack(i))
                Input(1, stackrt(i))
                Input(1, stackdigitcount(i))
                Input(1, stackop(i))
                Input(1, stackfirst(i))
            Next i

            Input(1, a)
            Input(1, b)
            Input(1, a2)
            Input(1, b1)
            Input(1, b2)
            Input(1, m)
            ' Passing a control property to Input works because VB copies the read value back into
            ' the property.
            Input(1, Decimalplaces.Text)
            Input(1, firstnumber)
            Input(1, meen)
            Input(1, sumdeviations)
            Input(1, runningtotal)
            Input(1, opp)
            Input(1, operation)
            ' Restores the empty operation that the save wrote as "z".
            If operation = "z" Then operation = ""

            Input(1, tapeback)
            Input(1, firstnumbersquared)
            Input(1, Display.Text)
            Input(1, trigfunction.Text)
            Input(1, Conversion_Renamed.Text)
            Input(1, constants_Renamed.Text)
            Input(1, decimalcount)

            Input(1, digitcount)

            Input(1, operationexecute)
            Input(1, sumdeviations)

            Input(1, finished)
            Input(1, firstnumberc)

            Input(1, regression.Text)
            Input(1, multipleregression.Text)

            Input(1, secondnumber)
            Input(1, secondnumberc)
            Input(1, answerc)
            ' The "True" or "False" text written by the save is converted back to a Boolean here.
            Input(1, ebox.Visible)
            Input(1, meen)
            Input(1, oppar)

            Input(1, regression.Text)
            Input(1, multipleregression.Text)
            Input(1, mean.Text)

            Input(1, scrll) 'scroll value 
            On Error GoTo 0

            FileClose()

            ' The replay flags are only ever set here, so a file without X/Y or regression data
            ' leaves them unchanged.
            If n1 > 0 Then replay = 1
            If n2 > 0 Then replay2 = 1

            ' The memory list is rebuilt to show just the selected slot memory(memset), formatted
            ' through VB6.Format.
            Mem.Items.Clear()
            Mem.Items.Add("  " & VB6.Format(memory(memset)))
            equal.Focus()

        Exit Sub

7:      FileClose()
        ' Values read before the failure keep their new contents; only the display and eror show
        ' that the load stopped.
        Display.Text = "No data."
        eror = 1

    End Sub

    ''' <summary>
    ''' Called after an operation: it starts a new tape row, zeroes the digit and decimal counts,
    ''' and sets operationexecute so inputsupport clears the display on the next digit.
    ''' </summary>
    Private Sub functionsupport()

        listrow = listrow + 1

        decimalcount = 0
        digitcount = 0
        operationexecute = 1
        opec = 1
        follower = 1
        Scrolltape.Value = 0

    End Sub

    ''' <summary>
    ''' Removes the last character; digitcount is then set to the remaining length, so "12.5" leaves
    ''' "12." with a digitcount of 3.
    ''' </summary>
    Private Sub backspace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles backspace.Click

        Dim strCurrentRightCharacter As String

        If eror = 0 Then

            length = Len(Display.Text)
            strCurrentRightCharacter = VB.Right(Display.Text, 1) 'read rightmost digit
            ' Removing the decimal point resets decimalcount.
            If strCurrentRightCharacter = "." Then decimalcount = 0

            If length > 0 Then
                length = length - 1
                Display.Text = VB.Left(Display.Text, length)
                digitcount = length
            End If
            ' Clearing operationexecute lets the next digit extend the edited text, because
            ' inputsupport only clears the display when the flag is 1.
            operationexecute = 0         'permit simple editing
            equal.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Repeats the pending operation by calling its button handler; directed is set first so that
    ''' plus_Click does not call back into director.
    ''' </summary>
    Private Sub director()

        'allows double click to repeat last operation

        directed = 1

        ' Operations other than these six leave director doing nothing.
        If operation = "+" Then Call plus_Click(plus, New System.EventArgs())

        If operation = "-" Then Call minus_Click(minus, New System.EventArgs())

        If operation = "*" Then Call times_Click(times, New System.EventArgs())

        If operation = "/" Then Call divide_Click(divide, New System.EventArgs())

        If operation = "^" Then Call ythpower_Click(ythpower, New System.EventArgs())

        If operation = "%" Then Call percent_Click(percent, New System.EventArgs())

    End Sub

    ''' <summary>
    ''' A "stddevgroup" equation makes plus close the current data group and print its totals
    ''' instead of adding.
    ''' </summary>
    Private Sub plus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles plus.Click

        If equation = "stddevgroup" Then  'finished
            tapelist(rw) = "------------"
            rw = rw + 1

            Call processnumber(Str(firstnumber))

            tapelist(rw) = "= " & stump & "   X=" & meencount & "   data=" & meancount
            rw = rw + 1
            If ainttog = "stddev" Or ainttog = "variance" Then
                ' Population variance is (sumfxsqrd - nmusqrd) / meencount, and the guard avoids
                ' dividing by zero; for example 30, 20 and 5 give a variance of 2 and a standard
                ' deviation of about 1.414.
                If meencount > 0 Then
                    'variance based on populaton not sample
                    variance = (sumfxsqrd - nmusqrd) / meencount
                    stddev = variance ^ 0.5
                End If

                Select Case ainttog
                    Case "stddev"

                        Call processnumber(Str(stddev))

                        tapelist(rw) = "  s(pop)= " & stump
                        rw = rw + 1
                    Case "variance"

                        Call processnumber(Str(variance))
                        tapelist(rw) = "  s2(pop)= " & stump
                        rw = rw + 1
                End Select

            End If

            ' A blank separator row is written before the tape is redrawn and the scrollbar
            ' resized; the counts are then reset for the next group.
            tapelist(rw) = ""
            Call writeout()
            rw = rw + 1
            Call scrolopen()
            meancount = 0
            meencount = 0

            quad = "p"

            Display.Text = "value"

            operationexecute = 1
            decimalcount = 0
            firstnumber = 0
            firstnumbersquared = 0

            Exit Sub

        End If

        ' Plus is ignored while operation is "i".
        If operation = "i" Then 'finished
            Exit Sub
        End If

        opp = 1

        ' With a running total, the previous operation is carried out first through director, and
        ' only then is "+" recorded, so a pending "-" is applied before the new addition.
        If directed = 0 And runningtotal = 1 Then '+%%%%++++ execute twice in order keying prevent editing by ignore all but last.
            Call director()
            operation = "+"
            directed = 0

        Else
            Call allfunck_Click()

        End If
    End Sub

    ''' <summary>
    ''' Redraws about the last 24 rows of tapelist ending at rw; any entry longer than 28 characters
    ''' is split over two list rows of 27 columns each.
    ''' </summary>
    Private Sub writeout()
        Dim z As Integer

        ' rw is capped at 9950, so writes beyond that point overwrite the last slot.
        If rw >= 9950 Then rw = 9950
        papertape.Items.Clear()
        'leave true scroll in place in case intended.

        topp = rw - 23
        ' cover is the number of characters in a list row, and anything longer than cover + 1
        ' characters wraps.
        cover = 27
        inck = 0

        If topp < 0 Then topp = 0

        ' Walks back from rw; each wrapped entry uses an extra row, so once rw + inck is above 23
        ' the top moves down by one. With rw 30 and a long entry 29, topp goes from 7 to 8.
        For i = rw To topp Step -1
            wiidth = Len(tapelist(i))
            If wiidth > cover + 1 Then
                inck = inck + 1
                If rw + inck > 23 Then topp = topp + 1
            End If
            ' If topp has moved past i, it is stepped back one and z marks that the first half of
            ' that entry is skipped, leaving only its tail at the top.
            If i <= topp Then
                z = 0 ' force break
                If i < topp Then
                    z = 1
                    topp = topp - 1
                End If
                Exit For
            End If
        Next i

        ' A wrapped entry prints its first 27 characters, then the remainder padded with spaces to
        ' the right.
        For i = topp To rw
            'writeout
            wiidth = Len(tapelist(i))
            If wiidth > cover + 1 Then
                If i = topp And z = 1 Then
                    'flush
                Else
                    papertape.Items.Add(VB.Left(tapelist(i), cover))
                End If
                spacer = ""
                ' For a 35-character entry the padding is 27 - 8 = 19 spaces before the
                ' 8-character tail; entries longer than 54 characters get no padding.
                For j = 1 To cover - (wiidth - cover)
                    spacer = spacer & " "
                Next j
                papertape.Items.Add(spacer & VB.Right(tapelist(i), wiidth - cover))
            Else
                papertape.Items.Add(tapelist(i))
            End If
        Next i

        ' vv requests one extra tape row after the redraw and is cleared once used.
        If vv Then
            rw = rw + 1
            vv = 0
        End If

        equal.Focus()

    End Sub

    ''' <summary>
    ''' Sizes the scrollbar so that the newest row is in view, using the same 28-character limit as
    ''' writeout for counting wrapped entries.
    ''' </summary>
    Private Sub scrolopen()

        On Error GoTo 7

        ' When the scrollbar was not used, the last entry is checked and, if long, counted once in
        ' overlongs.
        If scrollused = 0 Then
            wiidth = Len(tapelist(rw - 1))
            If wiidth > 28 Then overlongs = overlongs + 1
        End If

        scrollused = 0
        ' The range runs from a negative minimum up to 0, one step per hidden row; for rw 40 with
        ' 2 long entries the minimum is -18, and Value is set to 0 to show the newest rows.
        Scrolltape.Minimum = 0 - (rw + overlongs - 24)
        Scrolltape.Maximum = 0
        Scrolltape.Value = Scrolltape.Maximum
        On Error GoTo 0

        Exit Sub

7:      Display.Text = "Error"
        ' Any failure while setting the range shows "Error" and sets eror.
        ebox.Visible = "false"
        eror = 1

    End Sub
End Class
