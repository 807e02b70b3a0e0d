Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the real Calculator form from a folder of its own, as `mono Project1.exe` would, behind
''' the EULA: a folder with no Acceptance.txt shows the EULA dialog, which the rig answers as a user
''' does ("I accept." and Enter) unless a test gives its own answer.
''' </summary>
Public Class Rig
    Implements IDisposable

    Public Shared Folder As String
    Public ReadOnly Calc As Project1.Calculator
    Private ReadOnly timers As New List(Of Timer)
    Private failure As Exception
    Private ReadOnly shown As New List(Of String)

    Public Sub New(Optional ByVal eula As Action(Of Object) = Nothing)
        UseFolder()
        For Each name In {"tapelist.txt", "papertape-archive.txt", "papertape calculator data.txt"}
            File.Delete(name)
        Next
        If Not File.Exists("Acceptance.txt") Then
            OnDialog("EULA", If(eula, Sub(d)
                                          Member(d, "EULAaccept").Checked = True
                                          Member(d, "EULAbutton1").PerformClick()
                                      End Sub))
        End If
        Calc = New Project1.Calculator()
        Calc.Show()
        Application.DoEvents()
        Check()
    End Sub

    ''' <summary>Works in Folder, made on first use, as the program's current directory.</summary>
    Public Shared Sub UseFolder()
        If Folder Is Nothing Then Folder = NewFolder()
        Environment.CurrentDirectory = Folder
    End Sub

    ''' <summary>A new folder holding the files the program ships beside its exe.</summary>
    Public Shared Function NewFolder() As String
        Dim dir = Path.Combine(Path.GetTempPath(), "papertape-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        For Each name In {"EULA.rtf", "Papertape Calculator Documentation.rtf"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), Path.Combine(dir, name))
        Next
        Return dir
    End Function

    ''' <summary>A control, menu item or field of the form, by its name in the code.</summary>
    Public Function Item(ByVal name As String) As Object
        Return Member(Calc, name)
    End Function

    Public Shared Function Member(ByVal owner As Object, ByVal name As String) As Object
        Const flags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase
        Dim t = owner.GetType()
        Dim p = t.GetProperty(name, flags)
        If p IsNot Nothing Then Return p.GetValue(owner, Nothing)
        Return t.GetField(name, flags).GetValue(owner)
    End Function

    ''' <summary>Clicks buttons and menu items by name.</summary>
    Public Sub Click(ByVal ParamArray names() As String)
        For Each name In names
            Item(name).PerformClick()
            Check()
        Next
    End Sub

    ''' <summary>Presses the calculator's buttons for digits, point and + - * / =.</summary>
    Public Sub Keys(ByVal sequence As String)
        For Each key In sequence
            Select Case key
                Case "0"c To "9"c : Click("bttn" & key)
                Case "."c : Click("decimal_Renamed")
                Case "+"c : Click("plus")
                Case "-"c : Click("minus")
                Case "*"c : Click("times")
                Case "/"c : Click("divide")
                Case "="c : Click("equal")
            End Select
        Next
    End Sub

    ''' <summary>Types on the keyboard: each character reaches the form's KeyPress handler.</summary>
    Public Sub Type(ByVal text As String)
        For Each key In text
            Raise(Calc, "OnKeyPress", New KeyPressEventArgs(key))
        Next
    End Sub

    ''' <summary>Presses a key that the form's KeyDown handler takes (F1, Insert, Delete ...).</summary>
    Public Sub Press(ByVal key As System.Windows.Forms.Keys)
        Raise(Calc, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    ''' <summary>Raises an event of a control through its On... method, as Windows Forms does.</summary>
    Public Sub Raise(ByVal target As Object, ByVal handler As String, ByVal args As EventArgs)
        target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {args})
        Check()
    End Sub

    Public ReadOnly Property Display As String
        Get
            Return Item("Display").Text
        End Get
    End Property

    ''' <summary>
    ''' The rows of the paper tape as shown, with runs of spaces folded to one and the empty row
    ''' that waits for the next entry left off.
    ''' </summary>
    Public Function Tape() As List(Of String)
        Dim rows = (From row In CType(Item("papertape"), ListBox).Items.Cast(Of Object)()
                    Select Fold(row.ToString())).ToList()
        While rows.Count > 0 AndAlso rows.Last() = ""
            rows.RemoveAt(rows.Count - 1)
        End While
        Return rows
    End Function

    ''' <summary>Every row written to the tape so far, folded as Tape() folds them.</summary>
    Public Function Rows() As List(Of String)
        Return CType(Item("tapelist"), String()).Take(CInt(Item("rw"))).Select(Function(row) Fold(row & "")).ToList()
    End Function

    Public Shared Function Fold(ByVal text As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(text.Trim(), " +", " ")
    End Function

    ''' <summary>
    ''' Answers the next modal dialog of this name, once it shows, from inside its own message loop.
    ''' The dialog is closed if the answer fails, and the failure is raised after it.
    ''' </summary>
    Public Sub OnDialog(ByVal name As String, ByVal answer As Action(Of Object))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = name AndAlso f.Visible)
                                   If dialog Is Nothing Then Return
                                   timer.Stop()
                                   shown.Add(name)
                                   Try
                                       answer(dialog)
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                                   If dialog.Visible Then dialog.Close()
                               End Sub
        timers.Add(timer)
        timer.Start()
    End Sub

    ''' <summary>True once a dialog of this name has shown and been answered.</summary>
    Public Function Answered(ByVal name As String) As Boolean
        Return shown.Contains(name)
    End Function

    Private Sub Check()
        If failure IsNot Nothing Then
            Dim ex = failure
            failure = Nothing
            Throw New Exception("dialog answer failed", ex)
        End If
    End Sub

    ''' <summary>
    ''' Runs a job of Child in a process of its own, in the given folder, and returns its exit code
    ''' and what it printed.
    ''' </summary>
    Public Shared Function RunChild(ByVal job As String, ByVal dir As String, ByRef output As String) As Integer
        Dim start As New Diagnostics.ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Tests.exe") & """ " & job) With {
            .WorkingDirectory = dir, .UseShellExecute = False, .RedirectStandardOutput = True}
        Using child = Diagnostics.Process.Start(start)
            output = child.StandardOutput.ReadToEnd()
            If Not child.WaitForExit(60000) Then child.Kill()
            Return child.ExitCode
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each timer In timers
            timer.Dispose()
        Next
        Calc.Dispose()
    End Sub
End Class
