''' <summary>
''' Jobs that end the program (End) run in a process of their own: `mono Tests.exe JOB` in the
''' folder to work in. The parent test reads the exit code, the output and the files left behind.
''' </summary>
Module Child
    Sub Main(ByVal args() As String)
        Rig.Folder = Environment.CurrentDirectory
        Select Case args(0)
            Case "decline"
                Dim r As New Rig(Sub(d)
                                     Rig.Member(d, "EULAdecline").Checked = True
                                     Rig.Member(d, "EULAbutton1").PerformClick()
                                 End Sub)
            Case "exit"
                Dim r As New Rig()
                r.Keys("12+30=")
                r.Click("Exit_Renamed")
            Case "exit2"
                Dim r As New Rig()
                r.Keys("8")
                r.Click("setmemory", "Exit2")
        End Select
        Console.WriteLine("still running")
    End Sub
End Module
