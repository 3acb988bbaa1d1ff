' Reads framed packets from SerialPort1 and copies their fields onto the form's labels, and wraps
' outgoing text in the same frame for sending. The DataReceived event marshals DoUpdate onto the
' UI thread. DoUpdate looks for the 0x7F 0x1D header, checks two flag bytes, and dispatches on an
' address byte to one handler, which reads the rest of its packet straight from the port. Handlers
' share the inbyte variable and look up per-layout options in Flags and visibility in gui_vis by
' vlay, so changing vlay switches which layout they act on.
Imports System.IO.Ports
Imports System.io

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each array declared with bound 13 holds 14 entries, indexes 0 to 13.
    ''' </summary>
    Dim Afouls(13) As String
    Dim Bfouls(13) As String
    Dim APoints(13) As String
    Dim BPoints(13) As String
    Dim APnumber(13) As String
    Dim BPnumber(13) As String
    Dim TeamAPlayers(13) As String
    Dim TeamBPlayers(13) As String
    Dim TeamNamesColour(2, 2) As String
    Dim AFoulsIn(13) As String
    Dim BfoulsIn(13) As String
    Dim AFoulsF(13) As Integer
    Dim BfoulsF(13) As Integer

    ''' <summary>
    ''' Upper element index for the gui_ arrays below. It is declared without a type and is used
    ''' only as an array bound.
    ''' </summary>
    Dim GUI_Last = 162
    ''' <summary>
    ''' The gui_ arrays are indexed (layout, element), with layout 0 to 10 chosen by vlay and
    ''' element 0 to 162. For example, GetScoreA writes gui_vis(vlay, 138).
    ''' </summary>
    Dim gui_locx(10, GUI_Last) As Integer
    Dim gui_sizex(10, GUI_Last) As Integer
    Dim gui_locy(10, GUI_Last) As Integer
    Dim gui_sizey(10, GUI_Last) As Integer
    Dim gui_vis(10, GUI_Last) As Boolean
    Dim gui_boarder(10, GUI_Last) As Boolean
    Dim gui_FRcolr(10, GUI_Last) As Integer
    Dim gui_BKColr(10, GUI_Last) As Integer
    Dim gui_Fontsize(10, GUI_Last) As Integer
    Dim Gui_Fontname(10, GUI_Last) As String
    Dim gui_fonttype(10, GUI_Last) As Integer
    Dim gui_jpg(10, GUI_Last) As String
    Dim gui_just(10, GUI_Last) As Integer
    ''' <summary>
    ''' Current layout row used to index Flags and the gui_ arrays. It starts at 0.
    ''' </summary>
    Dim vlay As Integer = 00

    Dim textfont(40) As String

    Dim gui_fontNum(10, GUI_Last) As Integer
    Dim gui_recthick(10, GUI_Last) As Integer
    Dim gui_showtext(10, 14) As String
    Dim OnCourtA(13) As String
    Dim OnCourtB(13) As String
    Dim APlayerColr(10, 2) As Integer
    Dim BPlayerColr(10, 2) As Integer

    Dim TeamAp(13) As String
    Dim TeamBp(13) As String
    Dim TeamAPIn As String
    Dim TeamBPin As String
    Dim TeamANo As String
    Dim TeamBNo As String

    Dim gui_frRed(10, GUI_Last) As Integer
    Dim gui_frGreen(10, GUI_Last) As Integer
    Dim gui_frBlue(10, GUI_Last) As Integer

    Dim gui_bkRed(10, GUI_Last) As Integer
    Dim gui_bkGreen(10, GUI_Last) As Integer
    Dim gui_bkBlue(10, GUI_Last) As Integer

    ''' <summary>
    ''' Per-layout option values, columns 0 to 15. The handlers below read columns 3, 4, 5, 6, 10,
    ''' 11, 12, 13 and 15 to decide what to read or show.
    ''' </summary>
    Dim Flags(10, 15) As Integer
    Dim g_flag(20) As Integer
    Dim colred(20) As Integer
    Dim colgreen(20) As Integer
    Dim colblue(20) As Integer
    Dim ScoreA As String
    Dim ScoreB As String
    ''' <summary>
    ''' Kept between packets, so a shot packet without the 115 marker redisplays the previous
    ''' values.
    ''' </summary>
    Dim SC1, SC2, sc3 As Integer
    ''' <summary>
    ''' GetSirens sets these to True and never sets them back.
    ''' </summary>
    Dim EOGT, EOST As Boolean

    ''' <summary>
    ''' DataReceived is raised off the UI thread, so Invoke runs DoUpdate where the labels may be
    ''' changed. Any exception passed back through Invoke, including one from a handler, is caught
    ''' and dropped.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        If (ComOpen = True) Then
            Try
                Me.Invoke(New EventHandler(AddressOf DoUpdate))
            Catch ex As Exception

            End Try
        End If
    End Sub
    Dim bootFlag As Boolean = False


    ''' <summary>
    ''' Frames the outgoing text as 0x7F, 0x1D, a length byte, Device, the two address bytes, then
    ''' the payload. The length is the payload length plus four, covering the length byte, the
    ''' device byte and both address bytes, so a 3-character payload gives 7. Send errors are
    ''' ignored.
    ''' </summary>
    Sub Sctx()
        On Error Resume Next
        aa = Len(TX) + 4
        TX = Chr(&H7F) + Chr(&H1D) + Chr(aa) + Chr(Device) + Chr(CC20_addr_Hi) + Chr(CC20_addr_Lo) + TX
        SerialPort1.WriteLine(TX)
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Address and device bytes placed after the length byte in each outgoing frame.
    ''' </summary>
    Dim CC20_addr_Hi As Integer = 0
    Dim CC20_addr_Lo As Integer = 1
    Dim Device As Integer = &H40
    Sub DoUpdate(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Any error before the address byte is read jumps to lverr and ends the scan.
        On Error GoTo lverr
        ' The scan stops when the last byte read equals 13. Handlers overwrite inbyte too, so the
        ' byte a handler reads last also decides whether the loop ends.
        Do
            inbyte = SerialPort1.ReadByte
            If inbyte = 127 Then
                inbyte = SerialPort1.ReadByte
                If inbyte = 29 Then

                    ' The length byte is skipped; each handler reads its own fixed-size or
                    ' CR-terminated body.
                    inbyte = SerialPort1.ReadByte 'get length
                    inbyte = SerialPort1.ReadByte


                    ' Both the 0x80 and 0x10 bits must be set, so 0xB0 passes and 0x80 fails.
                    inbyte = inbyte And &H90
                    If inbyte = &H90 Then
                        ' One byte is skipped, and the byte after it must have its top bit set.
                        inbyte = SerialPort1.ReadByte
                        inbyte = SerialPort1.ReadByte

                        If (inbyte And &H80) = &H80 Then
                            inbyte = SerialPort1.ReadByte 'address
                            ' Error trapping is switched off here, so an exception inside a
                            ' handler propagates out to the Invoke call.
                            On Error GoTo 0

                            ' An address not listed here reads nothing more, and the loop then
                            ' discards bytes until it finds 13.
                            Select Case inbyte
                                Case &HCF
                                    GotCf()
                                Case &HDC
                                    GetTime()
                                Case &HDA
                                    GetScoreA()
                                Case &HDB
                                    GetScoreB()
                                Case &HDE
                                    Indicators()
                                Case &H1E
                                    Specials()
                                Case &HD3
                                    GetPeriod()
                                Case &HCD
                                    GetSirens()
                                Case &H1F
                                    GetShot()
                                Case &HD8
                                    GetFootyA()
                                Case &HD9
                                    GetFootyB()

                            End Select

                        End If

                    End If
                End If
            End If
        Loop Until inbyte = 13
        aa = inbyte
lverr:
    End Sub

    ''' <summary>
    ''' Reads seven bytes: two for goals, two for behinds and three for the total. When the first
    ''' byte of a field is a space, it becomes two spaces, so the bytes ' ' and '5' give "  5". It
    ''' writes to the same labels that GetScoreA uses.
    ''' </summary>
    Sub GetFootyA()
        inbyte = SerialPort1.ReadByte
        Dim Goals As String
        If inbyte = 32 Then
            Goals = "  "
        Else
            Goals = Chr(inbyte)
        End If
        inbyte = SerialPort1.ReadByte
        Goals &= Chr(inbyte)
        inbyte = SerialPort1.ReadByte
        Dim Behinds As String
        If inbyte = 32 Then
            Behinds = "  "
        Else
            Behinds = Chr(inbyte)
        End If
        inbyte = SerialPort1.ReadByte
        Behinds &= Chr(inbyte)
        inbyte = SerialPort1.ReadByte
        Dim Total As String
        If inbyte = 32 Then
            Total = "  "
        Else
            Total = Chr(inbyte)
        End If
        inbyte = SerialPort1.ReadByte
        Total &= Chr(inbyte)
        inbyte = SerialPort1.ReadByte
        Total &= Chr(inbyte)
        gui7.Text = Goals
        gui9.Text = Behinds
        gui116.Text = Total
    End Sub

    ''' <summary>
    ''' Same layout as GetFootyA, written to team B's labels gui8, gui10 and gui117.
    ''' </summary>
    Sub GetFootyB()
        inbyte = SerialPort1.ReadByte
        Dim Goals As String
        If inbyte = 32 Then
            Goals = "  "
        Else
            Goals = Chr(inbyte)
        End If
        inbyte = SerialPort1.ReadByte
        Goals &= Chr(inbyte)
        inbyte = SerialPort1.ReadByte
        Dim Behinds As String
        If inbyte = 32 Then
            Behinds = "  "
        Else
            Behinds = Chr(inbyte)
        End If
        inbyte = SerialPort1.ReadByte
        Behinds &= Chr(inbyte)
        inbyte = SerialPort1.ReadByte
        Dim Total As String
        If inbyte = 32 Then
            Total = "  "
        Else
            Total = Chr(inbyte)
        End If
        inbyte = SerialPort1.ReadByte
        Total &= Chr(inbyte)
        inbyte = SerialPort1.ReadByte
        Total &= Chr(inbyte)
        gui8.Text = Goals
        gui10.Text = Behinds
        gui117.Text = Total
    End Sub

    ''' <summary>
    ''' Only values 177 and 182 act; any other byte is consumed and ignored. Value 177 also blanks
    ''' the four clock digits that GetTime fills to "0".
    ''' </summary>
    Sub GetSirens()
        inbyte = SerialPort1.ReadByte
        If inbyte = 177 Then
            EOGT = True
            gui3.Text = "0"
            gui4.Text = "0"
            gui5.Text = "0"
            gui6.Text = "0"
        End If
        If inbyte = 182 Then EOST = True
    End Sub

    Sub GetShot()
        inbyte = SerialPort1.ReadByte
        ' Without the 115 marker, no further bytes are read for this packet.
        If inbyte = 115 Then
            SC1 = SerialPort1.ReadByte
            SC2 = SerialPort1.ReadByte
            sc3 = SerialPort1.ReadByte
        End If
        ' Nothing is shown unless column 11 of the current layout is 1.
        If Flags(vlay, 11) = 1 Then
            gui130.Text = Chr(SC1)
            ' When the middle byte is '.', the third byte becomes the second digit and gui162 is
            ' shown. For example, '5', '.', '3' displays 5 and 3 with gui162 visible.
            If SC2 <> 46 Then
                gui131.Text = Chr(SC2)
                gui162.Visible = False
            Else
                gui131.Text = Chr(sc3)
                gui162.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Bytes above 52, the character '4', are shown as "E". For example, '3' shows "3" and '5'
    ''' shows "E".
    ''' </summary>
    Sub GetPeriod()
        inbyte = SerialPort1.ReadByte
        Dim Period As String
        If inbyte > 52 Then
            Period = "E"
        Else
            Period = Chr(inbyte)
        End If
        gui115.Text = Period
    End Sub

    ''' <summary>
    ''' The sub-code byte selects the body layout. Other sub-codes read nothing further.
    ''' </summary>
    Sub Specials()
        inbyte = SerialPort1.ReadByte
        Select Case inbyte
            Case 22
                inbyte = SerialPort1.ReadByte
                inbyte = SerialPort1.ReadByte
                ' The second byte after sub-code 22 is kept in fcolour before Set_FR_time is
                ' called.
                fcolour = inbyte
                If Flags(vlay, 3) > 0 Then Set_FR_time()
            Case 19
                ' When column 15 is not 1, the names are left unread and DoUpdate discards them up
                ' to the next 13.
                If Flags(vlay, 15) = 1 Then
                    inbyte = SerialPort1.ReadByte
                    inbyte = SerialPort1.ReadByte
                    TeamAName = ""
                    ' Do Until tests before reading, so if the second skipped byte was 13, team
                    ' A's name stays empty. inbyte is reset to 0 before team B's loop so that loop
                    ' always reads.
                    Do Until inbyte = 13
                        inbyte = SerialPort1.ReadByte
                        If inbyte <> 13 Then TeamAName &= Chr(inbyte)
                    Loop
                    TeamBName = ""
                    inbyte = 0
                    Do Until inbyte = 13
                        inbyte = SerialPort1.ReadByte
                        If inbyte <> 13 Then TeamBName &= Chr(inbyte)
                    Loop
                    ' Both labels go back to left-to-right first, so a setting from an earlier
                    ' packet does not carry over.
                    gui1.RightToLeft = System.Windows.Forms.RightToLeft.No
                    gui2.RightToLeft = System.Windows.Forms.RightToLeft.No
                    ' Column values 12 and 13 act per team: above 0 trims the name, 1 keeps
                    ' left-to-right, 2 switches to right-to-left, and above 2 pads with that many
                    ' spaces after trimming. For example, 4 turns " Lions " into four spaces and
                    ' "Lions".
                    If Flags(vlay, 12) > 0 Then TeamAName = Trim(TeamAName)
                    If Flags(vlay, 13) > 0 Then TeamBName = Trim(TeamBName)
                    If Flags(vlay, 12) = 1 Then gui1.RightToLeft = System.Windows.Forms.RightToLeft.No
                    If Flags(vlay, 13) = 1 Then gui2.RightToLeft = System.Windows.Forms.RightToLeft.No
                    If Flags(vlay, 12) = 2 Then gui1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
                    If Flags(vlay, 13) = 2 Then gui2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
                    If Flags(vlay, 12) > 2 Then TeamAName = Space(Flags(vlay, 12)) & TeamAName
                    If Flags(vlay, 13) > 2 Then TeamBName = Space(Flags(vlay, 13)) & TeamBName
                    gui1.Text = TeamAName
                    gui2.Text = TeamBName
                End If
            Case 17
                ' Both columns 15 and 4 must be 1. Otherwise the body is left for DoUpdate to
                ' discard.
                If Flags(vlay, 15) = 1 And Flags(vlay, 4) = 1 Then
                    inbyte = SerialPort1.ReadByte
                    inbyte = SerialPort1.ReadByte
                    inbyte = SerialPort1.ReadByte
                    val2 = SerialPort1.ReadByte
                    val3 = SerialPort1.ReadByte
                    val4 = SerialPort1.ReadByte
                    val5 = SerialPort1.ReadByte
                    ' The byte's numeric value is stored as decimal text, so byte 3 becomes "3".
                    TeamANo = SerialPort1.ReadByte
                    TeamBNo = SerialPort1.ReadByte
                    Set_Team_colours()
                    Set_team_logo1()
                End If
        End Select
    End Sub

    Sub GetTime()
        inbyte = SerialPort1.ReadByte
        Dim MinTens As String
        Dim Separator As Integer
        ' Raw values 0 to 2 become the characters '0' to '2'. A value of 11 shows a blank
        ' tens-of-minutes digit.
        If inbyte < 3 Then inbyte += 48
        If inbyte = 11 Then
            MinTens = " "
        Else
            MinTens = Chr(inbyte)
        End If
        gui3.Text = MinTens
        inbyte = SerialPort1.ReadByte
        gui4.Text = Chr(inbyte)
        Separator = SerialPort1.ReadByte
        inbyte = SerialPort1.ReadByte
        gui5.Text = Chr(inbyte)
        inbyte = SerialPort1.ReadByte
        gui6.Text = Chr(inbyte)
        ' The separator byte picks which of elements 132 to 135 are visible in the current layout.
        ' Value 12 shows 132 and 135, 3 shows 133 and 134, 1 shows only 134, and 0 hides all four.
        ' Any other value leaves them as they were.
        If Separator = 12 Then
            gui_vis(vlay, 132) = True
            gui_vis(vlay, 135) = True
            gui_vis(vlay, 133) = False
            gui_vis(vlay, 134) = False
        End If
        If Separator = 3 Then
            gui_vis(vlay, 132) = False
            gui_vis(vlay, 135) = False
            gui_vis(vlay, 133) = True
            gui_vis(vlay, 134) = True
        End If
        If Separator = 1 Then
            gui_vis(vlay, 132) = False
            gui_vis(vlay, 135) = False
            gui_vis(vlay, 133) = False
            gui_vis(vlay, 134) = True
        End If
        If Separator = 0 Then
            gui_vis(vlay, 132) = False
            gui_vis(vlay, 135) = False
            gui_vis(vlay, 133) = False
            gui_vis(vlay, 134) = False
        End If
        Set_gui_vis()
    End Sub

    ''' <summary>
    ''' The status byte's bit 4 gives a leading "1" or a space before the next two characters. For
    ''' example, status 4 with '0' and '5' gives "105". One byte is then skipped, and the last two
    ''' bytes are ORed with 48, so raw 7 becomes '7' and characters that are already digits stay
    ''' unchanged.
    ''' </summary>
    Sub GetScoreA()
        Dim FirstDigit, SecondDigit As String
        Dim Status As Byte = CByte(SerialPort1.ReadByte)
        If (Status And 4) <> 0 Then
            ScoreA = "1"
        Else
            ScoreA = " "
        End If
        inbyte = SerialPort1.ReadByte
        ScoreA &= Chr(inbyte)
        inbyte = SerialPort1.ReadByte
        ScoreA &= Chr(inbyte)
        inbyte = SerialPort1.ReadByte
        inbyte = SerialPort1.ReadByte
        FirstDigit = Chr(inbyte Or 48)
        inbyte = SerialPort1.ReadByte
        SecondDigit = Chr(inbyte Or 48)
        ' The three-character score goes to gui116 only when column 10 is 0. Otherwise gui116
        ' keeps whatever GetFootyA wrote.
        If Flags(vlay, 10) = 0 Then gui116.Text = ScoreA
        ' The second digit goes to gui7 and the first to gui9, the reverse of the order they were
        ' read.
        gui7.Text = SecondDigit
        gui9.Text = FirstDigit
        ' The status byte's bit 8 drives element 138 only when column 5 is above 0.
        If Flags(vlay, 5) > 0 Then
            If (Status And 8) <> 0 Then
                gui_vis(vlay, 138) = True
            Else
                gui_vis(vlay, 138) = False
            End If
            Set_gui_vis()
        End If
    End Sub

    ''' <summary>
    ''' Same layout as GetScoreA, for team B's labels and element 139.
    ''' </summary>
    Sub GetScoreB()
        Dim FirstDigit, SecondDigit As String
        Dim Status As Byte = CByte(SerialPort1.ReadByte)
        If (Status And 4) <> 0 Then
            ScoreB = "1"
        Else
            ScoreB = " "
        End If
        inbyte = SerialPort1.ReadByte
        ScoreB &= Chr(inbyte)
        inbyte = SerialPort1.ReadByte
        ScoreB &= Chr(inbyte)
        inbyte = SerialPort1.ReadByte
        inbyte = SerialPort1.ReadByte
        FirstDigit = Chr(inbyte Or 48)
        inbyte = SerialPort1.ReadByte
        SecondDigit = Chr(inbyte Or 48)
        If Flags(vlay, 10) = 0 Then gui117.Text = ScoreB
        gui8.Text = SecondDigit
        gui10.Text = FirstDigit
        If Flags(vlay, 5) > 0 Then
            If (Status And 8) <> 0 Then
                gui_vis(vlay, 139) = True
            Else
                gui_vis(vlay, 139) = False
            End If
            Set_gui_vis()
        End If
    End Sub

    ''' <summary>
    ''' Reads three bytes. With column 6 above 0, bit 2 of the first byte and bit 4 of the second
    ''' drive elements 137 and 136. With column 5 above 0, bit 8 of the first byte and bit 16 of the
    ''' second drive elements 140 and 141.
    ''' </summary>
    Sub Indicators()
        val1 = SerialPort1.ReadByte
        val2 = SerialPort1.ReadByte
        val3 = SerialPort1.ReadByte
        If Flags(vlay, 6) > 0 Then
            If (val1 And 2) <> 0 Then
                gui_vis(vlay, 137) = True
            Else
                gui_vis(vlay, 137) = False
            End If
            If (val2 And 4) <> 0 Then
                gui_vis(vlay, 136) = True
            Else
                gui_vis(vlay, 136) = False
            End If
            Set_gui_vis()
        End If
        If Flags(vlay, 5) > 0 Then
            If (val1 And 8) <> 0 Then
                gui_vis(vlay, 140) = True
            Else
                gui_vis(vlay, 140) = False
            End If
            If (val2 And 16) <> 0 Then
                gui_vis(vlay, 141) = True
            Else
                gui_vis(vlay, 141) = False
            End If
            Set_gui_vis()
        End If
    End Sub

End Class
