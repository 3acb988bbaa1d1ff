Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True only when SerialPort1.Open succeeded in Form1_Load; a failed open leaves it False and
    ''' startup carries on.
    ''' </summary>
    Private ComOpen As Boolean

    ''' <summary>
    ''' Shared with every Load_ and Save_ routine, and each of them reassigns FileNum and filename
    ''' before opening. A routine that has a file open loses its handle if it calls another one that
    ''' opens a file.
    ''' </summary>
    Dim FileNum As Integer
    Dim filename As String
    ''' <summary>
    ''' Loop counter shared by Gset_boarders, Gset_view and the loops in the load and save routines,
    ''' so none of them may run inside another's ee loop.
    ''' </summary>
    Dim ee As Integer
    ''' <summary>
    ''' Read from the first line of bp.txt during Form1_Load.
    ''' </summary>
    Dim BpNum As Integer
    ''' <summary>
    ''' Gaps start at 5 in Loadboot and are then replaced by a single serial byte, so each one
    ''' ranges from 0 to 255.
    ''' </summary>
    Dim ygap As Integer
    Dim xgap As Integer
    ''' <summary>
    ''' Checked by the wait loop in Form1_Load when bp.txt cannot be read.
    ''' </summary>
    Dim seconds As Integer

    ''' <summary>
    ''' Builds a picture path for item val1 of layer vlay. The first byte is a number that gets 48
    ''' added to become a digit character, and the bytes up to CR form the file name. With SVILOC
    ''' "C:\SVI_1\", byte 2 and "logo", the path is "C:\SVI_1\2\logo.jpg".
    ''' </summary>
    Public Sub Show_Jpg()

        inbyte = SerialPort1.ReadByte
        val5 = inbyte
        val5 += 48
        cmd2 = SVILOC & Chr(val5) & "\"
        ' The CR ends the name and is not stored.
        Do While inbyte <> 13
            inbyte = SerialPort1.ReadByte
            If inbyte <> 13 Then
                cmd2 += Chr(inbyte)
            End If
        Loop
        cmd2 += ".jpg"
        gui_jpg(vlay, val1) = cmd2
    End Sub
    ''' <summary>
    ''' Clears layer vlay back to blank defaults, but only for command 20 followed by byte 12. The
    ''' byte is read first, so the serial stream stays in step even when the command is refused.
    ''' </summary>
    Public Sub Set_wipe()

        inbyte = SerialPort1.ReadByte
        If Not val1 = 20 Then
            Exit Sub
        End If
        If inbyte <> 12 Then
            Exit Sub
        End If
        ' Starts at 1, so item 0 keeps its position, size and other settings.
        For dd = 1 To GUI_Last
            gui_locx(vlay, dd) = 10
            gui_locy(vlay, dd) = 10
            gui_sizex(vlay, dd) = 50
            gui_sizey(vlay, dd) = 50
            gui_vis(vlay, dd) = False
            gui_boarder(vlay, dd) = False
            gui_frRed(vlay, dd) = 0
            gui_frGreen(vlay, dd) = 0
            gui_frBlue(vlay, dd) = 0
            gui_bkRed(vlay, dd) = 0
            gui_bkGreen(vlay, dd) = 0
            gui_bkBlue(vlay, dd) = 0
            gui_BKColr(vlay, dd) = 0
            gui_FRcolr(vlay, dd) = 0
            gui_Fontsize(vlay, dd) = 20
            Gui_Fontname(vlay, dd) = "1"
            gui_jpg(vlay, dd) = ""
            gui_fonttype(vlay, dd) = 1
        Next
        For dd = 0 To 13
            gui_showtext(vlay, dd) = ""
        Next dd
        For dd = 0 To 9
            gui_recthick(vlay, dd) = 5
        Next dd

        For dd = 0 To 15
            Flags(vlay, dd) = 0
        Next dd

        ' Slots 1 and 2 are the only player colours that Save_playerColours and GetLayerx store.
        APlayerColr(vlay, 1) = 0
        APlayerColr(vlay, 2) = 0

        BPlayerColr(vlay, 1) = 0
        BPlayerColr(vlay, 2) = 0

        ' The same value GetLayerx sets after a successful load.
        autosave = 15

    End Sub
    ''' <summary>
    ''' Sets one channel of colour swatch val1 to the byte read. A val1 above 19 is refused, because
    ''' Save_color stores swatches 0 to 19 only. cmd2 picks the channel: 49 red, 50 green, 51 blue.
    ''' Any other value changes nothing, yet Convertall still runs.
    ''' </summary>
    Public Sub Setcolours()
        inbyte = SerialPort1.ReadByte
        val5 = inbyte
        If val5 > 255 Then Exit Sub
        If val1 > 19 Then Exit Sub
        Select Case cmd2
            Case 49
                colred(val1) = val5
            Case 50
                colgreen(val1) = val5
            Case 51
                colblue(val1) = val5
        End Select
        Convertall()
    End Sub
    ''' <summary>
    ''' The first byte is the slot in textfont and the rest, up to CR, is the font name; the whole
    ''' list is written to file straight away. Save_textfonts starts at slot 1, so a name put in
    ''' slot 0 is held only in memory.
    ''' </summary>
    Public Sub New_Font()
        inbyte = SerialPort1.ReadByte
        val2 = inbyte
        cmd2 = ""
        Do While inbyte <> 13
            inbyte = SerialPort1.ReadByte
            If inbyte <> 13 Then
                cmd2 += Chr(inbyte)
            End If
        Loop
        textfont(val2) = cmd2
        Save_textfonts()
    End Sub
    ''' <summary>
    ''' Saves (val1 = 1) or loads (val1 = 2) layer vlay as one .LAY file; any other val1 does
    ''' nothing after reading the folder byte. The folder byte val2 picks a base: 1 is
    ''' SVILOC\Layouts, 2 is USBLOC\SVI_1_install\Layouts, and 3 to 6 are the Layouts folder on
    ''' drives C to F. A val2 of 0 leaves cmd2 empty, so the name read next is a full path.
    ''' </summary>
    Public Sub GetLayerx()
        Dim found As Integer
        val2 = SerialPort1.ReadByte
        cmd2 = ""
        If val2 = 1 Then
            cmd2 = SVILOC & "Layouts\"
        End If
        If val2 = 2 Then
            cmd2 = USBLOC & "SVI_1_install\Layouts\"
        End If
        If val2 = 3 Then
            cmd2 = "C:\Layouts\"
        End If
        If val2 = 4 Then
            cmd2 = "D:\Layouts\"
        End If
        If val2 = 5 Then
            cmd2 = "E:\Layouts\"
        End If
        If val2 = 6 Then
            cmd2 = "F:\Layouts\"
        End If
        ' The base folder is created when missing, but only for a non-zero val2.
        If val1 > 0 And val1 < 3 Then
            If val2 > 0 Then
                If My.Computer.FileSystem.DirectoryExists(cmd2) = False Then
                    My.Computer.FileSystem.CreateDirectory(cmd2)
                End If
            End If

            Do While inbyte <> 13
                inbyte = SerialPort1.ReadByte
                If inbyte <> 13 Then
                    cmd2 += Chr(inbyte)
                End If
            Loop
            filename = cmd2 & ".LAY"
            ' With no base folder, one folder level is created from the name itself. InStr starts
            ' at position 4 to pass the slash after a drive letter: for "C:/x/name.LAY" it finds
            ' position 5 and creates "C:/x".
            If val2 = 0 Then
                found = InStr(4, filename, "/")
                If found > 0 Then
                    cmd2 = Strings.Left(filename, found - 1)
                    If My.Computer.FileSystem.DirectoryExists(cmd2) = False Then
                        My.Computer.FileSystem.CreateDirectory(cmd2)
                    End If
                End If
            End If
            ' Writes 18 lines per item in a fixed order, then 14 captions, 10 rectangle
            ' thicknesses, 16 flags and four player colours: 18 * (GUI_Last + 1) + 44 lines in
            ' all. The load branch reads in the same order, so a field added to one branch must go
            ' in the same place in the other.
            If val1 = 1 Then
                ' Any write error jumps to L0, which closes the file; whatever was written before
                ' the error stays in it.
                On Error GoTo L0
                FileNum = FreeFile()
                FileOpen(FileNum, filename, OpenMode.Output)
                For dd = 0 To GUI_Last
                    val3 = gui_locx(vlay, dd)
                    PrintLine(FileNum, val3)
                    val3 = gui_locy(vlay, dd)
                    PrintLine(FileNum, val3)
                    val3 = gui_sizex(vlay, dd)
                    PrintLine(FileNum, val3)
                    val3 = gui_sizey(vlay, dd)
                    PrintLine(FileNum, val3)
                    val3 = gui_vis(vlay, dd)
                    PrintLine(FileNum, val3)
                    val3 = gui_boarder(vlay, dd)
                    PrintLine(FileNum, val3)
                    val3 = gui_frRed(vlay, dd)
                    PrintLine(FileNum, val3)
                    val3 = gui_frGreen(vlay, dd)
                    PrintLine(FileNum, val3)
                    val3 = gui_frBlue(vlay, dd)
                    PrintLine(FileNum, val3)
                    val3 = gui_bkRed(vlay, dd)
                    PrintLine(FileNum, val3)
                    val3 = gui_bkGreen(vlay, dd)
                    PrintLine(FileNum, val3)
                    val3 = gui_bkBlue(vlay, dd)
                    PrintLine(FileNum, val3)
                    val3 = gui_BKColr(vlay, dd)
                    PrintLine(FileNum, val3)
                    val3 = gui_FRcolr(vlay, dd)
                    PrintLine(FileNum, val3)
                    val3 = gui_Fontsize(vlay, dd)
                    PrintLine(FileNum, val3)
                    cmd2 = Gui_Fontname(vlay, dd)
                    PrintLine(FileNum, cmd2)
                    cmd2 = gui_jpg(vlay, dd)
                    PrintLine(FileNum, cmd2)
                    val3 = gui_fonttype(vlay, dd)
                    PrintLine(FileNum, val3)
                Next dd
                For dd = 0 To 13
                    cmd2 = gui_showtext(vlay, dd)
                    PrintLine(FileNum, cmd2)
                Next dd
                For dd = 0 To 9
                    val3 = gui_recthick(vlay, dd)
                    PrintLine(FileNum, val3)
                Next dd
                For dd = 0 To 15
                    val3 = Flags(vlay, dd)
                    PrintLine(FileNum, val3)
                Next dd
                val3 = APlayerColr(vlay, 1)
                PrintLine(FileNum, val3)
                val3 = APlayerColr(vlay, 2)
                PrintLine(FileNum, val3)
                val3 = BPlayerColr(vlay, 1)
                PrintLine(FileNum, val3)
                val3 = BPlayerColr(vlay, 2)
                PrintLine(FileNum, val3)
L0:
                FileClose(FileNum)
                On Error GoTo 0
            End If
            ' Values come back through implicit conversion of each text line. A missing file, a
            ' short file or a non-numeric line jumps to L1, with the fields read so far already
            ' overwritten and autosave left unchanged.
            If val1 = 2 Then
                On Error GoTo L1
                FileNum = FreeFile()
                FileOpen(FileNum, filename, OpenMode.Input)
                For dd = 0 To GUI_Last
                    val3 = LineInput(FileNum)
                    gui_locx(vlay, dd) = val3
                    val3 = LineInput(FileNum)
                    gui_locy(vlay, dd) = val3
                    val3 = LineInput(FileNum)
                    gui_sizex(vlay, dd) = val3
                    val3 = LineInput(FileNum)
                    gui_sizey(vlay, dd) = val3
                    val3 = LineInput(FileNum)
                    gui_vis(vlay, dd) = val3
                    val3 = LineInput(FileNum)
                    gui_boarder(vlay, dd) = val3
                    val3 = LineInput(FileNum)
                    gui_frRed(vlay, dd) = val3
                    val3 = LineInput(FileNum)
                    gui_frGreen(vlay, dd) = val3
                    val3 = LineInput(FileNum)
                    gui_frBlue(vlay, dd) = val3
                    val3 = LineInput(FileNum)
                    gui_bkRed(vlay, dd) = val3
                    val3 = LineInput(FileNum)
                    gui_bkGreen(vlay, dd) = val3
                    val3 = LineInput(FileNum)
                    gui_bkBlue(vlay, dd) = val3
                    val3 = LineInput(FileNum)
                    gui_BKColr(vlay, dd) = val3
                    val3 = LineInput(FileNum)
                    gui_FRcolr(vlay, dd) = val3
                    val3 = LineInput(FileNum)
                    gui_Fontsize(vlay, dd) = val3
                    cmd2 = LineInput(FileNum)
                    Gui_Fontname(vlay, dd) = cmd2
                    cmd2 = LineInput(FileNum)
                    gui_jpg(vlay, dd) = cmd2
                    val3 = LineInput(FileNum)
                    gui_fonttype(vlay, dd) = val3
                Next dd
                For dd = 0 To 13
                    cmd2 = LineInput(FileNum)
                    gui_showtext(vlay, dd) = cmd2
                Next dd
                For dd = 0 To 9
                    val3 = LineInput(FileNum)
                    gui_recthick(vlay, dd) = val3
                Next dd
                For dd = 0 To 15
                    val3 = LineInput(FileNum)
                    Flags(vlay, dd) = val3
                Next dd
                val3 = LineInput(FileNum)
                APlayerColr(vlay, 1) = val3
                val3 = LineInput(FileNum)
                APlayerColr(vlay, 2) = val3
                val3 = LineInput(FileNum)
                BPlayerColr(vlay, 1) = val3
                val3 = LineInput(FileNum)
                BPlayerColr(vlay, 2) = val3
                autosave = 15
L1:
                FileClose(FileNum)
            End If
        End If
        ' Clears the error handler for both branches, including the load branch, which does not
        ' reset it itself.
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Copies every layout field of layer vlay into layer val2. Only targets 1 to 9 are accepted,
    ''' so layer 0 can never be overwritten here, and copying onto vlay itself changes nothing.
    ''' Nothing is saved or redrawn.
    ''' </summary>
    Public Sub Copy_layer()
        inbyte = SerialPort1.ReadByte
        val2 = inbyte
        If val2 = 0 Then
            Exit Sub
        End If
        If val2 > 9 Then
            Exit Sub
        End If
        For dd = 0 To GUI_Last
            gui_locx(val2, dd) = gui_locx(vlay, dd)
            gui_locy(val2, dd) = gui_locy(vlay, dd)
            gui_sizex(val2, dd) = gui_sizex(vlay, dd)
            gui_sizey(val2, dd) = gui_sizey(vlay, dd)
            gui_vis(val2, dd) = gui_vis(vlay, dd)
            gui_boarder(val2, dd) = gui_boarder(vlay, dd)
            gui_frRed(val2, dd) = gui_frRed(vlay, dd)
            gui_frGreen(val2, dd) = gui_frGreen(vlay, dd)
            gui_frBlue(val2, dd) = gui_frBlue(vlay, dd)
            gui_bkRed(val2, dd) = gui_bkRed(vlay, dd)
            gui_bkGreen(val2, dd) = gui_bkGreen(vlay, dd)
            gui_bkBlue(val2, dd) = gui_bkBlue(vlay, dd)
            gui_BKColr(val2, dd) = gui_BKColr(vlay, dd)
            gui_FRcolr(val2, dd) = gui_FRcolr(vlay, dd)
            gui_Fontsize(val2, dd) = gui_Fontsize(vlay, dd)
            Gui_Fontname(val2, dd) = Gui_Fontname(vlay, dd)
            gui_jpg(val2, dd) = gui_jpg(vlay, dd)
            gui_fonttype(val2, dd) = gui_fonttype(vlay, dd)
        Next dd
        For dd = 0 To 13
            gui_showtext(val2, dd) = gui_showtext(vlay, dd)
        Next dd
        For dd = 0 To 9
            gui_recthick(val2, dd) = gui_recthick(vlay, dd)
        Next dd
        For dd = 0 To 15
            Flags(val2, dd) = Flags(vlay, dd)
        Next dd
        APlayerColr(val2, 1) = APlayerColr(vlay, 1)
        APlayerColr(val2, 2) = APlayerColr(vlay, 2)
        BPlayerColr(val2, 1) = BPlayerColr(vlay, 1)
        BPlayerColr(val2, 2) = BPlayerColr(vlay, 2)

    End Sub
    ''' <summary>
    ''' Unlike Set_yGap, this one also reapplies the whole layout through Set_layout after BuildG1
    ''' and BuildG2.
    ''' </summary>
    Public Sub Set_xGap()
        inbyte = SerialPort1.ReadByte
        xgap = inbyte
        BuildG1()
        BuildG2()
        Set_layout()
    End Sub
    Public Sub Set_yGap()
        inbyte = SerialPort1.ReadByte
        ygap = inbyte
        BuildG1()
        BuildG2()
    End Sub
    ''' <summary>
    ''' Stores a caption for command codes 118 to 131, which map to captions 0 to 13; for example, a
    ''' val1 of 125 sets caption 7. The text is read before the range test, so the stream stays in
    ''' step even when the code is out of range.
    ''' </summary>
    Public Sub Place_text()
        inbyte = SerialPort1.ReadByte
        val2 = inbyte
        cmd2 = ""
        Do While inbyte <> 13
            inbyte = SerialPort1.ReadByte
            If inbyte <> 13 Then
                cmd2 += Chr(inbyte)
            End If
        Loop
        If val1 >= 118 And val1 < 132 Then
            ' val1 is shared, so after this line it holds the caption index, not the command code.
            val1 -= 118
            gui_showtext(vlay, val1) = cmd2
            Set_gui_text()
        End If
    End Sub
    ''' <summary>
    ''' One byte is read before saving, and its value plays no part in what is saved.
    ''' </summary>
    Public Sub Save_select()
        inbyte = SerialPort1.ReadByte
        Save_layout()
    End Sub
    ''' <summary>
    ''' CBool turns byte 0 into False and any other byte into True, and the result is applied to
    ''' every item of layer vlay. Nothing is redrawn here.
    ''' </summary>
    Public Sub Gset_boarders()
        inbyte = SerialPort1.ReadByte
        val2 = inbyte
        For ee = 0 To GUI_Last
            gui_boarder(vlay, ee) = CBool(val2)
        Next ee
    End Sub
    ''' <summary>
    ''' Works the same way as Gset_boarders, but sets visibility instead of borders.
    ''' </summary>
    Public Sub Gset_view()
        inbyte = SerialPort1.ReadByte
        val2 = inbyte
        For ee = 0 To GUI_Last
            gui_vis(vlay, ee) = CBool(val2)
        Next ee
    End Sub
    ''' <summary>
    ''' Opens the serial link, checks bp.txt, loads and shows the layout, then sends TX through
    ''' Sctx. A port that fails to open only shows a message, and the rest of startup runs without
    ''' it.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SVILOC = "C:\SVI_1\"
        USBLOC = "D:\"

        With SerialPort1
            ' 38400 baud, 8 data bits, no parity, one stop bit, no handshake. The ReadTimeout of
            ' 1000 ms bounds each ReadByte in the command handlers, which then raise
            ' TimeoutException.
            .ParityReplace = 59
            .PortName = "COM3"
            .BaudRate = 38400
            .Parity = System.IO.Ports.Parity.None
            .DataBits = 8
            .StopBits = System.IO.Ports.StopBits.One
            .Handshake = System.IO.Ports.Handshake.None
            .RtsEnable = False
            .ReceivedBytesThreshold = 1
            .NewLine = vbCr
            .ReadTimeout = 1000
        End With

        Try
            SerialPort1.Open()
            ComOpen = SerialPort1.IsOpen
        Catch ex As Exception
            ComOpen = False
            MsgBox("Error Open: " & ex.Message)
        End Try

        Try

            ' If bp.txt is missing or unreadable, a message is shown and the loop spins on the UI
            ' thread, ending the program only once seconds is above 1.
            filename = "c:\users\public\svi\bp.txt"
            FileNum = FreeFile()
            FileOpen(FileNum, filename, OpenMode.Input)
            BpNum = LineInput(FileNum)

        Catch ex As Exception
            MsgBox("Invalid PC : ")
            Do While True
                If seconds > 1 Then
                    End
                End If
            Loop
        End Try
        FileClose(FileNum)

        Loadboot()

        ' Two characters, codes 6 and 1, are put into TX before Sctx is called.
        TX = Chr(&H6) & Chr(1)
        Sctx()


    End Sub
    ''' <summary>
    ''' Dir returns an empty string when nothing matches, so any non-empty result counts as found; a
    ''' wildcard pattern counts as found when any file matches it.
    ''' </summary>
    Function FileExists(ByVal filename As String) As Boolean
        ' return true if the file exists
        Return Len(Dir(filename)) > 0
    End Function
    ''' <summary>
    ''' Loads every saved file into all ten layers, then sets both gaps and shows layer 0.
    ''' Set_layout runs before the form is made visible, and the grid is drawn last.
    ''' </summary>
    Public Sub Loadboot()
        vlay = 0
        Load_Layout()

        xgap = 5
        ygap = 5
        vlay = 0

        Set_layout()

        Me.Visible = True

        DrawGrid()
        Displaygrid()

    End Sub
    ''' <summary>
    ''' Load_settings, Load_rect, Load_text, Load_jpg and Load_playerColours raise when their file
    ''' cannot be opened, which skips every load after them. Convertall runs after Load_colour, so
    ''' it works from the loaded swatches.
    ''' </summary>
    Public Sub Load_Layout()

        Load_loc()
        Load_size()
        Load_g_flags()
        Load_settings()
        Load_boarder()
        Load_vis()
        Load_fontSize()
        Load_fontName()
        Load_textfonts()
        Load_fontType()
        Load_frbkcolrs()
        Load_colour()
        Load_rect()
        Load_text()
        Convertall()
        Load_jpg()
        Load_playerColours()

    End Sub
    ''' <summary>
    ''' Rewrites every layout file for all ten layers from memory, replacing each file outright;
    ''' GetLayerx instead saves one layer to a single .LAY file.
    ''' </summary>
    Public Sub Save_layout()

        Save_locx()
        Save_locy()
        Save_sizex()
        Save_sizey()
        Save_g_flags()
        Save_settings()
        Save_color()
        Save_boarder()
        Save_vis()
        Save_fontSize()
        Save_fontname()
        Save_fonttype()
        Save_textfonts()
        Save_frbkcolrs()
        Save_rect()
        Save_text()
        Save_jpg()
        Save_playerColours()

    End Sub
    ''' <summary>
    ''' Runs its twelve Set_ routines in a fixed order; Loadboot and Set_xGap call it after changing
    ''' layout state.
    ''' </summary>
    Public Sub Set_layout()

        Set_gui_vis()
        Set_gui_loc()
        Set_gui_size()
        Set_gui_boarder()
        Set_gui_FrColr()
        Set_gui_bkcolr()
        Set_gui_font()
        Set_gui_rectangle()
        Set_gui_text()
        Set_JPG()
        Set_Just()
        Set_PnPfPp()

    End Sub

End Class
