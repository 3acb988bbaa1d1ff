Imports System.Security.Cryptography
Imports System.Threading
Imports System.Net.Sockets

Imports System.IO.Ports
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared loop index for every frame reader below. Each reader sets it back to 1 or 7 before
    ''' its loop, so no value carries over between frames.
    ''' </summary>
    Dim aa As Integer

    Dim TeamAName As String
    Dim TeamBName As String
    Dim TeamANameJust As String
    Dim TeamBNameJust As String
    Dim TeamNamesFont As String
    Dim PlayerNamesFont As String

    ''' <summary>
    ''' Holds each received byte as text, for example "47" for byte 47. Numeric comparisons and Chr
    ''' convert it back. Its last value also carries into the next reader: the player-name loops
    ''' depend on it not being a comma when they start.
    ''' </summary>
    Dim inbyte As String
    Dim TeamAlogo As String
    Dim TeamBlogo As String
    ''' <summary>
    ''' The three player colours come from a colour frame. The tick handler uses PlayerFoulsColr to
    ''' colour foul digits that are not flashing.
    ''' </summary>
    Dim PlayerNoColr As Integer
    Dim PlayerFoulsColr As Integer
    Dim PlayerPointsColr As Integer
    ''' <summary>
    ''' val1 to val5 are shared arguments. ConvertFr reads val1 and val5, so any of these values can
    ''' be overwritten by the next caller.
    ''' </summary>
    Dim val1 As Integer
    Dim val2 As Integer
    Dim val3 As Integer
    Dim val4 As Integer
    Dim val5 As Integer
    Dim guiedit As Integer


    ''' <summary>
    ''' Counts timer ticks down to a Save_layout call. CmdLayer sets it, and the tick handler
    ''' decrements it only while g_flag(7) is zero.
    ''' </summary>
    Dim autosave As Integer
    ''' <summary>
    ''' The reply that Bi_comms builds just before each Sctx call.
    ''' </summary>
    Dim TX As String
    Friend WithEvents gui1 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui129 As System.Windows.Forms.RichTextBox
    Public WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents gui2 As System.Windows.Forms.RichTextBox

    ''' <summary>
    ''' Reads the address byte and hands the rest of the frame to a reader: 7 for team A, 8 for team
    ''' B, 9 for general settings, 4 for the text in gui129. Any other address reads nothing more.
    ''' </summary>
    Public Sub GotCf()
        ' Timer1 stays stopped while a whole frame is read, so the foul flashing and autosave
        ' countdown do not advance mid-frame. Restarting the timer also restarts its interval.
        Timer1.Enabled = False
        inbyte = SerialPort1.ReadByte()
        Select Case inbyte

            Case 7
                GetAddr7()
            Case 8
                GetAddr8()
            Case 9
                GetAddr9()
            Case 4
                GetAddr4()
        End Select
        Timer1.Enabled = True

    End Sub
    Public Sub GetAddr4()
        inbyte = SerialPort1.ReadByte()
        ' Only marker 47 carries text. The three bytes after it are skipped, then characters are
        ' collected up to a carriage return (13), with byte 19 dropped. For example
        ' 47,x,x,x,'A','B',19,' ',13 gives "AB " and then "AB" after trimming.
        If inbyte = 47 Then
            inbyte = SerialPort1.ReadByte()
            inbyte = SerialPort1.ReadByte()
            inbyte = SerialPort1.ReadByte()
            Dim txstring As String = ""
            Do
                inbyte = SerialPort1.ReadByte()
                If inbyte <> 19 And inbyte <> 13 Then
                    txstring = txstring & Chr(inbyte)
                End If
            Loop Until inbyte = 13
            txstring = Trim(txstring)
            gui129.Text = txstring
        Else
            gui129.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Team A sub-commands: 139 is the name, 168 is players 1 to 6, 169 is players 7 to 13, 170 is
    ''' fouls and 171 is points. GetAddr8 keeps the same codes for team B.
    ''' </summary>
    Public Sub GetAddr7()

        inbyte = SerialPort1.ReadByte()
        Select Case inbyte

            Case 139
                GetATeamName()
            Case 168
                GetAPlayers6()
            Case 169
                GetAPlayers12()
            Case 170
                GetAfouls() 'fouls endures
            Case 171
                GetAPoints()
        End Select
    End Sub
    Public Sub GetAddr8()
        inbyte = SerialPort1.ReadByte()
        Select Case inbyte
            Case 139
                GetBTeamName()
            Case 168
                GetBPlayers6()
            Case 169
                GetBPlayers12()
            Case 170
                GetBfouls() 'fouls endures
            Case 171
                GetBPoints()
        End Select
    End Sub
    ''' <summary>
    ''' General sub-commands are 164, 165, 166, 167, 168, 170, 171 and 173. An unknown code reads
    ''' nothing more.
    ''' </summary>
    Public Sub GetAddr9()
        inbyte = SerialPort1.ReadByte()
        Select Case inbyte
            Case 164
                GetJustFonts()
            Case 165
                GetNoColour()
            Case 166
                GetANumbers()
            Case 167
                GetBNumbers()
            Case 168
                GetOnCourt()

            Case 170
                Editlayer()
            Case 171
                CmdLayer()
            Case 173
                Bi_comms()

        End Select
    End Sub


    ''' <summary>
    ''' The reply goes out before the action, so for 2 and 3 it is already sent when Windows
    ''' restarts or shuts down. The -f flag forces programs closed and -t 00 removes the delay.
    ''' Cases 4, 5 and 6 all answer with the second byte 4.
    ''' </summary>
    Public Sub Bi_comms()
        inbyte = SerialPort1.ReadByte()
        Select Case inbyte
            Case 1
                TX = Chr(&H6) & Chr(1)
                Sctx()

            Case 2
                TX = Chr(&H6) & Chr(2)
                Sctx()
                Shell("shutdown -r -f -t 00")

            Case 3
                TX = Chr(&H6) & Chr(3)
                Sctx()
                Shell("shutdown -s -f -t 00")
            Case 4
                TX = Chr(&H6) & Chr(4)
                Sctx()
                Copy_jpgs()
            Case 5
                TX = Chr(&H6) & Chr(4)
                Sctx()
                val1 = 20
                Copy_Backup()
            Case 6
                TX = Chr(&H6) & Chr(4)
                Sctx()
                val1 = 20
                Copy_Restore()

        End Select

    End Sub
    Public Sub GetScoreButts()
    End Sub
    ''' <summary>
    ''' Reads exactly 26 bytes with no separators: 13 for team A, then 13 for team B, stored at
    ''' indexes 1 to 13.
    ''' </summary>
    Public Sub GetOnCourt()
        aa = 1
        Do
            OnCourtA(aa) = SerialPort1.ReadByte
            aa = aa + 1
        Loop Until aa > 13
        aa = 1
        Do
            OnCourtB(aa) = SerialPort1.ReadByte
            aa = aa + 1
        Loop Until aa > 13
        Set_PnPfPp()
    End Sub
    ''' <summary>
    ''' Four single bytes, each stored as its number in text, for example byte 2 becomes "2".
    ''' </summary>
    Public Sub GetJustFonts()
        inbyte = SerialPort1.ReadByte()
        TeamANameJust = inbyte
        inbyte = SerialPort1.ReadByte()
        TeamBNameJust = inbyte
        inbyte = SerialPort1.ReadByte()
        TeamNamesFont = inbyte
        inbyte = SerialPort1.ReadByte()
        PlayerNamesFont = inbyte
        Set_Just()
    End Sub
    ''' <summary>
    ''' A logo field is one or two characters ended by a comma. With one character the comma is
    ''' already in inbyte; with two, the extra read takes the comma. For example
    ''' 5,'1','2',',',7,'3',',' gives team A number 5 and logo "12", and team B number 7 and logo
    ''' "3".
    ''' </summary>
    Public Sub GetNoColour()
        inbyte = SerialPort1.ReadByte()
        TeamANo = inbyte
        inbyte = SerialPort1.ReadByte()

        TeamAlogo = Chr(inbyte)
        inbyte = SerialPort1.ReadByte()

        If inbyte <> Asc(",") Then
            TeamAlogo = TeamAlogo & Chr(inbyte)
            inbyte = SerialPort1.ReadByte()
        End If

        inbyte = SerialPort1.ReadByte()
        TeamBNo = inbyte

        inbyte = SerialPort1.ReadByte()

        TeamBlogo = Chr(inbyte)
        inbyte = SerialPort1.ReadByte()
        If inbyte <> Asc(",") Then
            TeamBlogo = TeamBlogo & Chr(inbyte)
            inbyte = SerialPort1.ReadByte()
        End If
        inbyte = SerialPort1.ReadByte()
        val2 = inbyte
        inbyte = SerialPort1.ReadByte()
        val3 = inbyte
        inbyte = SerialPort1.ReadByte()
        val4 = inbyte
        inbyte = SerialPort1.ReadByte()
        ' The tick handler sets val5 before every ConvertFr call, so this value lasts only until
        ' the next flash pass.
        val5 = inbyte
        inbyte = SerialPort1.ReadByte()
        PlayerNoColr = inbyte
        inbyte = SerialPort1.ReadByte()
        PlayerFoulsColr = inbyte
        inbyte = SerialPort1.ReadByte()
        PlayerPointsColr = inbyte
        ' While Flags(vlay, 15) is nonzero, team colours and logos keep their layout values, but
        ' the player colours below are still applied.
        If Flags(vlay, 15) = 0 Then Set_Team_colours()
        If Flags(vlay, 15) = 0 Then Set_team_Logo2()
        Set_PnPfPpColr()
    End Sub

    ''' <summary>
    ''' The name runs up to a carriage return, with byte 19 ignored. Flags(vlay, 12) then chooses
    ''' the format: 0 keeps the name raw, 1 trims it, 2 trims it and sets right-to-left, and above 2
    ''' trims it and pads it with that many leading spaces. For example, 4 turns " Lions " into "
    ''' Lions".
    ''' </summary>
    Public Sub GetATeamName()
        If Flags(vlay, 15) = 0 Then
            TeamAName = ""
            Do
                inbyte = SerialPort1.ReadByte()
                If inbyte <> 19 And inbyte <> 13 Then
                    TeamAName = TeamAName & Chr(inbyte)
                End If
            Loop Until inbyte = 13
            ' Right-to-left is reset first, so a name received under flag 0, 1 or above 2 undoes
            ' an earlier right-to-left setting.
            gui1.RightToLeft = RightToLeft.No
            If Flags(vlay, 12) > 0 Then TeamAName = Trim(TeamAName)
            If Flags(vlay, 12) = 1 Then gui1.RightToLeft = RightToLeft.No
            If Flags(vlay, 12) = 2 Then gui1.RightToLeft = RightToLeft.Yes
            If Flags(vlay, 12) > 2 Then TeamAName = Space(Flags(vlay, 12)) & TeamAName
            gui1.Text = TeamAName
        End If
    End Sub
    Public Sub GetBTeamName()
        If Flags(vlay, 15) = 0 Then
            TeamBName = ""
            Do
                inbyte = SerialPort1.ReadByte()
                If inbyte <> 19 And inbyte <> 13 Then
                    TeamBName = TeamBName & Chr(inbyte)
                End If
            Loop Until inbyte = 13
            gui2.RightToLeft = RightToLeft.No
            If Flags(vlay, 13) > 0 Then TeamBName = Trim(TeamBName)
            If Flags(vlay, 13) = 1 Then gui2.RightToLeft = RightToLeft.No
            If Flags(vlay, 13) = 2 Then gui2.RightToLeft = RightToLeft.Yes
            If Flags(vlay, 13) > 2 Then TeamBName = Space(Flags(vlay, 13)) & TeamBName
            gui2.Text = TeamBName
        End If
    End Sub


    ''' <summary>
    ''' Reads six comma-ended names into slots 1 to 6. The inner loop tests before reading, so it
    ''' starts reading only because inbyte still holds the sub-command byte (168), not a comma.
    ''' Resetting inbyte to 0 after each name keeps the next name from ending at once.
    ''' </summary>
    Public Sub GetAPlayers6()
        If Flags(vlay, 9) = 0 Then
            aa = 1
            Do
                TeamAPlayers(aa) = ""
                Do Until inbyte = Asc(",")
                    inbyte = SerialPort1.ReadByte()
                    If inbyte <> Asc(",") Then
                        TeamAPlayers(aa) = TeamAPlayers(aa) & Chr(inbyte)
                    End If
                Loop
                inbyte = 0
                aa = aa + 1
            Loop Until aa > 6
        Else
            ' When names are turned off by Flags(vlay, 9), both teams get ">" in slots 1 to 12 and
            ' slot 13 is left as it was.
            aa = 1
            Do
                TeamAPlayers(aa) = ">"
                TeamBPlayers(aa) = ">"
                aa = aa + 1
            Loop Until aa > 12
        End If
    End Sub
    ''' <summary>
    ''' Reads the remaining seven names into slots 7 to 13, using the same inbyte rule as the first
    ''' six.
    ''' </summary>
    Public Sub GetAPlayers12()
        If Flags(vlay, 9) = 0 Then
            aa = 7
            Do
                TeamAPlayers(aa) = ""
                Do Until inbyte = Asc(",")
                    inbyte = SerialPort1.ReadByte()
                    If inbyte <> Asc(",") Then
                        TeamAPlayers(aa) = TeamAPlayers(aa) & Chr(inbyte)
                    End If
                Loop
                inbyte = 0
                aa = aa + 1
            Loop Until aa > 13
        End If


    End Sub
    Public Sub GetBPlayers6()
        If Flags(vlay, 9) = 0 Then

            aa = 1
            Do
                TeamBPlayers(aa) = ""
                Do Until inbyte = Asc(",")
                    inbyte = SerialPort1.ReadByte()
                    If inbyte <> Asc(",") Then
                        TeamBPlayers(aa) = TeamBPlayers(aa) & Chr(inbyte)
                    End If
                Loop
                inbyte = 0
                aa = aa + 1
            Loop Until aa > 6
        End If
    End Sub
    Public Sub GetBPlayers12()
        If Flags(vlay, 9) = 0 Then

            aa = 7
            Do
                TeamBPlayers(aa) = ""
                Do Until inbyte = Asc(",")
                    inbyte = SerialPort1.ReadByte()
                    If inbyte <> Asc(",") Then
                        TeamBPlayers(aa) = TeamBPlayers(aa) & Chr(inbyte)
                    End If
                Loop
                inbyte = 0
                aa = aa + 1
            Loop Until aa > 13
        End If


    End Sub
    ''' <summary>
    ''' Thirteen fields of one or two characters, each ended by a comma. For example "12," gives
    ''' "12" and "7," gives "7".
    ''' </summary>
    Public Sub GetAPoints()
        aa = 1
        Do
            inbyte = SerialPort1.ReadByte()
            APoints(aa) = Chr(inbyte)
            inbyte = SerialPort1.ReadByte()
            If inbyte <> Asc(",") Then
                APoints(aa) = APoints(aa) & Chr(inbyte)
                inbyte = SerialPort1.ReadByte()
            End If
            aa = aa + 1
        Loop Until aa > 13
        Set_PnPfPp()
    End Sub
    Public Sub GetBPoints()
        aa = 1
        Do
            inbyte = SerialPort1.ReadByte()
            BPoints(aa) = Chr(inbyte)
            inbyte = SerialPort1.ReadByte()
            If inbyte <> Asc(",") Then
                BPoints(aa) = BPoints(aa) & Chr(inbyte)
                inbyte = SerialPort1.ReadByte()
            End If
            aa = aa + 1
        Loop Until aa > 13
        Set_PnPfPp()
    End Sub
    ''' <summary>
    ''' Clearing AFoulsF restarts the foul flash, so a player already at 5 flashes for another 12
    ''' toggles after a new number list arrives.
    ''' </summary>
    Public Sub GetANumbers()
        aa = 1
        Do
            inbyte = SerialPort1.ReadByte()
            APnumber(aa) = Chr(inbyte)
            inbyte = SerialPort1.ReadByte()
            If inbyte <> Asc(",") Then
                APnumber(aa) = APnumber(aa) & Chr(inbyte)
                inbyte = SerialPort1.ReadByte()
            End If
            AFoulsF(aa) = 0

            aa = aa + 1
        Loop Until aa > 13
    End Sub
    Public Sub GetBNumbers()
        aa = 1
        Do
            inbyte = SerialPort1.ReadByte()
            BPnumber(aa) = Chr(inbyte)
            inbyte = SerialPort1.ReadByte()
            If inbyte <> Asc(",") Then
                BPnumber(aa) = BPnumber(aa) & Chr(inbyte)
                inbyte = SerialPort1.ReadByte()
            End If
            BfoulsF(aa) = 0

            aa = aa + 1
        Loop Until aa > 13
    End Sub
    ''' <summary>
    ''' One character per player, followed by a byte that is read and dropped. Nothing is redrawn
    ''' here: the tick handler reads AFoulsIn on its next foul pass when Flags(vlay, 0) is 1.
    ''' </summary>
    Public Sub GetAfouls()
        aa = 1
        Do
            inbyte = SerialPort1.ReadByte()
            AFoulsIn(aa) = Chr(inbyte)
            inbyte = SerialPort1.ReadByte()

            aa = aa + 1
        Loop Until aa > 13
    End Sub
    Public Sub GetBfouls()
        aa = 1
        Do
            inbyte = SerialPort1.ReadByte()
            BfoulsIn(aa) = Chr(inbyte)
            inbyte = SerialPort1.ReadByte()

            aa = aa + 1
        Loop Until aa > 13
    End Sub
    Public Sub Editlayer()
        inbyte = SerialPort1.ReadByte()

    End Sub
    ''' <summary>
    ''' Any error jumps to L0, so the 15-tick autosave is armed whether the command succeeds or
    ''' fails. Each command restarts the countdown, so a burst of edits is saved once, 15 counted
    ''' ticks after the last one.
    ''' </summary>
    Public Sub CmdLayer()
        On Error GoTo L0
        ' The first byte names the target, kept in val1 and guiedit. The second byte picks the
        ' action: 128 shows a layout, 129 edits a gui, 130 edits xyz and 131 gets layouts from the
        ' command.
        inbyte = SerialPort1.ReadByte()
        val1 = inbyte
        guiedit = val1
        inbyte = SerialPort1.ReadByte()

        Select Case (inbyte)
            Case 128
                Get_showlayer()
            Case 129 'edit gui
                Gui_edit()
            Case 130 'edit xyz
                Edit_xyz()

            Case 131 'get command layouts
                Get_fromcmd()

        End Select
L0:
        autosave = 15
    End Sub

    ''' <summary>
    ''' g_flag(20) is the value the tick handler's boot switch copies into vlay. Storing the new
    ''' layout there as well makes that switch pick this layout.
    ''' </summary>
    Public Sub Get_showlayer()
        inbyte = SerialPort1.ReadByte()
        val2 = inbyte
        vlay = val2
        g_flag(20) = vlay

        Save_g_flags()
        Set_layout()

    End Sub
    Public Sub Gui_edit()
        guiedit = val1
    End Sub
End Class
