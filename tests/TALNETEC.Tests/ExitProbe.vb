' Entry of TALNETEC.Tests.exe in a child process: Form1 behind its licence check, then a click on
' the picture named by the argument. The program's End ends the process with 0; else it returns 3.
Public Module ExitProbe
    Public Function Main(args As String()) As Integer
        Using screen As New Scoreboard()
            screen.ClickOn(If(args(0) = "gui153", screen.gui153, screen.gui154))
        End Using
        Return 3
    End Function
End Module
