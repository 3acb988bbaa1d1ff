''' <summary>
''' Starts the program through Scoreboard and checks three things: the layout Loadboot reads from
''' the shipped files, a layout written by Save_layout and read back when a second Scoreboard reuses
''' the same folder, and the reply to a ping frame.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub LoadbootShowsLayoutZeroFromTheShippedFiles()
        Using screen As New Scoreboard()
            Assert.Equal(New Point(110, 80), screen.gui116.Location)
            Assert.Equal(New Size(170, 80), screen.gui116.Size)
            Assert.True(screen.gui116.Visible)
            Assert.False(screen.gui118.Visible)
            Assert.Equal(Color.FromArgb(255, 255, 255), screen.gui144.BorderColor)
            Assert.Equal(3, screen.gui144.BorderWidth)
            Assert.Equal(Color.FromArgb(255, 255, 255), screen.gui132.FillColor)
            Assert.Equal(Color.FromArgb(0, 0, 0), screen.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub LayoutSavedBySaveLayoutIsReadBackByLoadLayout()
        Dim folder As String
        Using screen As New Scoreboard()
            ' Command 130 on element 116 changes gui116, so the saved layout differs from the
            ' shipped one at 110,80.
            screen.Frame(&HCF, 9, &HAB, 116, 130, 31, 10, 28)
            screen.Save_layout()
            folder = screen.Folder
        End Using
        ' Reusing the folder makes Loadboot read the files Save_layout just wrote.
        Using again As New Scoreboard(folder)
            Assert.Equal(New Point(120, 80), again.gui116.Location)
        End Using
    End Sub

    <Fact>
    Public Sub PingIsAnswered()
        Using screen As New Scoreboard()
            ' Length byte &HA is the 3 payload bytes 9, &HAD, 1 plus 7, as Frame would compute.
            screen.Receive(&H7F, &H1D, &HA, &H90, &H40, &H80, &HCF, 9, &HAD, 1, &HD)
            Assert.Equal(New Byte() {&H7F, &H1D, 6, &H40, 0, 1, 6, 1, &HD}, screen.Replies(9))
        End Using
    End Sub
End Class
