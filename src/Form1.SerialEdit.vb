Imports System.IO
Imports System.Media
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    '*******************************************************************************
    '************************  SERIAL EDIT FUNCTIONS  ******************************
    '*******************************************************************************

    ' GUI array dimentions

    Dim dd As Integer
    ''' <summary>
    ''' Second coordinate: the height in Sizexy and the y position in Possxy. val5 holds the width
    ''' or the x position.
    ''' </summary>
    Dim val6 As Integer
    ''' <summary>
    ''' Holds the command byte converted to text in Edit_xyz and Get_fromcmd, where Select Case
    ''' compares it with numbers; for example, "35" matches Case 35. Get_Pin, Copy_Backup and
    ''' Copy_Restore reuse it for text read up to byte 13.
    ''' </summary>
    Dim cmd2 As String
    ''' <summary>
    ''' Set only in Sizexy when element 0 is resized, as the new size divided by 1925 and by 1080.
    ''' For example, a width of 1925 gives 1.0 and a height of 540 gives 0.5.
    ''' </summary>
    Dim Scalex
    Dim scaley
    Dim fontNum As Integer
    ''' <summary>
    ''' Counts sent back by the copy commands. CopyDir counts folders copied and CopyErr counts
    ''' failures, with 7 marking a drive that is not ready.
    ''' </summary>
    Dim CopyErr As Byte
    Dim CopyDir As Byte
    ''' <summary>
    ''' Base paths for the copy commands. Copy_jpgs appends the digits 0 to 4 with no separator, so
    ''' only a path ending in a separator names subfolders 0 to 4.
    ''' </summary>
    Dim SVILOC As String
    Dim USBLOC As String

    Sub Edit_xyz()
        ' Reads exactly three bytes: the command, then val3, then val4. The handlers use val3 as a
        ' step size or a direct new value, and val4 as the action: 25 and 26 step down and up, and
        ' 27 and 28 act as each handler defines. The element number comes from val1, which is not
        ' read here.
        inbyte = SerialPort1.ReadByte  ' get parameter from SVI or chr$(sp) to stop
        cmd2 = inbyte
        inbyte = SerialPort1.ReadByte   ' get layer number
        val3 = inbyte
        inbyte = SerialPort1.ReadByte
        val4 = inbyte
        ' locate cmd from phone app
        Select Case cmd2
            Case 30    'show hide
                Call Show_hide()
            Case 31    'positions x y z
                Call Possxy()
            Case 32    'resize
                Call Sizexy()
            Case 33    'forgound Colour
                Call Setup_frcolor()
            Case 34    'background colour
                Call Setup_bkcolor()
            Case 35    'border on off
                ' Element numbers above 141 go to Rectangle, which changes only the frame width,
                ' and lower numbers get the on/off border. Code 39 and any unlisted code do
                ' nothing.
                If val1 > 141 Then
                    Call Rectangle()
                Else
                    Call Boarder()
                End If
            Case 36    'font number
                Call Set_fontNum()
            Case 37    'font size
                Call Set_fontsize()
            Case 38
                Call Set_fontType()
            Case 39

        End Select
    End Sub


    ' *********************************************************************************
    '             SUBROUTINES FOR SERIAL SETTING GUI
    '  *******************************************************************************
    Sub Set_fontsize()
        ' Sizes step by one for 25 and 26 or become val3 for 28, and 27 leaves them unchanged.
        ' There is a floor of 1 but no upper limit, so 12 with 25 gives 11, and a val3 of 0 with
        ' 28 gives 1.
        val5 = gui_Fontsize(vlay, val1)
        If val4 = 25 Then val5 -= 1
        If val4 = 26 Then val5 += 1
        If val4 = 28 Then val5 = val3
        If val5 < 1 Then val5 = 1
        gui_Fontsize(vlay, val1) = val5
        ' In these one-line If statements every call after the colon belongs to the Then part, so
        ' BuildG2 also runs only for element 11.
        If val1 = 11 Then BuildG1() : BuildG2()
        If val1 = 3 Then BuildG3()                  ' ' Mainmimic color
        If val1 = 130 And Flags(vlay, 11) = 1 Then BuildG4()  ' ' Voulme button flag
        Set_gui_font()
    End Sub
    Sub Set_fontNum()
        val5 = gui_fontNum(vlay, val1)
        If val4 = 25 Then val5 -= 1
        If val4 = 26 Then val5 += 1
        If val4 = 28 Then val5 = val3
        If val5 < 1 Then val5 = 1
        ' The number is clamped to 1 to 40 before the range test below, and textfont is then read
        ' at that index.
        If val5 > 40 Then val5 = 40
        ' Elements 12 to 113 leave here without storing anything, while 11 and 114 are stored.
        ' Set_fontType has the same exclusion.
        If val1 > 11 And val1 < 114 Then Exit Sub
        gui_fontNum(vlay, val1) = val5
        Gui_Fontname(vlay, val1) = textfont(val5)
        fontNum = val5
        If val1 = 11 Then BuildG1() : BuildG2()
        If val1 = 3 Then BuildG3()                  ' ' Mainmimic color
        If val1 = 130 And Flags(vlay, 11) = 1 Then BuildG4() ' ' Voulme button flag
        Set_gui_font()
    End Sub
    ''' <summary>
    ''' Same steps as Set_fontsize: a floor of 1, no upper limit, and the same skip for elements 12
    ''' to 113.
    ''' </summary>
    Sub Set_fontType()
        val5 = gui_fonttype(vlay, val1)
        If val4 = 25 Then val5 -= 1
        If val4 = 26 Then val5 += 1
        If val4 = 28 Then val5 = val3
        If val5 < 1 Then val5 = 1
        If val1 > 11 And val1 < 114 Then Exit Sub
        gui_fonttype(vlay, val1) = val5
        If val1 = 11 Then BuildG1() : BuildG2()
        If val1 = 3 Then BuildG3()
        If val1 = 130 And Flags(vlay, 11) = 1 Then BuildG4()
        Set_gui_font()
    End Sub

    Sub Setup_frcolor()
        ' Colour indices are held to 0 to 19. Here 27 and 28 both set val3, so a val3 of 25 with
        ' 28 gives 19, and a step down from 0 stays at 0.
        val5 = gui_FRcolr(vlay, val1)
        If val4 = 25 Then val5 -= 1
        If val4 = 26 Then val5 += 1
        If val4 = 27 Then val5 = val3
        If val4 = 28 Then val5 = val3
        If val5 < 0 Then val5 = 0
        If val5 > 19 Then val5 = 19
        gui_FRcolr(vlay, val1) = val5
        ConvertFr()
        If val1 = 3 Then BuildG3()                  ' ' Mainmimic color
        If val1 = 130 And Flags(vlay, 11) = 1 Then BuildG4()  ' ' Voulme button flag
    End Sub
    Sub Setup_bkcolor()
        ' Same rules as Setup_frcolor, applied to gui_BKColr and shown through Convertbk.
        val5 = gui_BKColr(vlay, val1)
        If val4 = 25 Then val5 -= 1
        If val4 = 26 Then val5 += 1
        If val4 = 27 Then val5 = val3
        If val4 = 28 Then val5 = val3
        If val5 < 0 Then val5 = 0
        If val5 > 19 Then val5 = 19
        gui_BKColr(vlay, val1) = val5
        Convertbk()
        If val1 = 3 Then BuildG3()                  ' ' Mainmimic color
        If val1 = 130 And Flags(vlay, 11) = 1 Then BuildG4()  ' ' Voulme button flag
    End Sub

    Sub Sizexy()
        val5 = gui_sizex(vlay, val1) : val6 = gui_sizey(vlay, val1)
        ' A step of 0 from the sender becomes 2, so the element still moves by two. val3 keeps the
        ' 2 afterwards.
        If val3 = 0 Then val3 = 2
        ' 25 and 26 change the height and 27 and 28 the width. Decreases stop at 1, and increases
        ' have no limit at this point.
        If val4 = 25 Then val6 -= val3 : If val6 < 1 Then val6 = 1
        If val4 = 26 Then val6 += val3
        If val4 = 27 Then val5 -= val3 : If val5 < 1 Then val5 = 1
        If val4 = 28 Then val5 += val3
        gui_sizex(vlay, val1) = val5
        gui_sizey(vlay, val1) = val6
        ' Element 0 is stored before this clamp, then the clamped size is copied into rows 0 to 9.
        ' For example, a width of 1924 with 28 and a step of 2 stores 1926, clamps to 1925, sets
        ' Scalex to 1 and writes 1925 to all ten rows.
        If val1 = 0 Then
            If val5 > 1925 Then val5 = 1925
            If val6 > 1080 Then val6 = 1080
            Scalex = val5 / 1925 : scaley = val6 / 1080
            For aa = 0 To 9
                gui_sizex(aa, val1) = val5
                gui_sizey(aa, val1) = val6
            Next
        End If
        If val1 = 11 Then BuildG1() : BuildG2()
        If val1 = 89 Then BuildG1() : BuildG2()
        If val1 = 37 Then BuildG1() : BuildG2()
        If val1 = 3 Then BuildG3()                  ' ' Mainmimic color
        If val1 = 130 And Flags(vlay, 11) = 1 Then BuildG4()    ' ' Volume button flag
        ' g_flag(4) is set by command 52 in Get_fromcmd. While it is above 0, the grid is redrawn
        ' after each resize.
        If g_flag(4) > 0 Then DrawGrid() : Displaygrid()
        Set_gui_size()
    End Sub

    Sub Possxy()
        ' Same stepping as Sizexy: y moves for 25 and 26 and x for 27 and 28, with a floor of 1
        ' and no upper limit.
        val5 = gui_locx(vlay, val1) : val6 = gui_locy(vlay, val1)
        If val3 = 0 Then val3 = 2
        If val4 = 25 Then val6 -= val3 : If val6 < 1 Then val6 = 1
        If val4 = 26 Then val6 += val3
        If val4 = 27 Then val5 -= val3 : If val5 < 1 Then val5 = 1
        If val4 = 28 Then val5 += val3
        gui_locx(vlay, val1) = val5
        gui_locy(vlay, val1) = val6
        If val1 = 11 Then BuildG1()                 ' ' Touch button color
        If val1 = 24 Then BuildG2()                 ' ' popmenu text
        If val1 = 3 Then BuildG3()                  ' ' Mainmimic color
        If val1 = 130 And Flags(vlay, 11) = 1 Then BuildG4()    ' ' Volume button flag
        Set_gui_loc()
    End Sub

    Sub Show_hide()
        ' For any other val4 value, val5 keeps whatever the previous handler left in it, and that
        ' value is what gets stored.
        If val4 = 28 Then val5 = val3
        If val4 = 25 Then val5 = 0
        If val4 = 26 Then val5 = 1
        ' Editing element 3 also sets elements 4, 5 and 6. Element 11 sets every element from 11
        ' to 114 plus captions 118 and 119.
        If val1 = 3 Then
            gui_vis(vlay, 3) = val5
            gui_vis(vlay, 4) = val5
            gui_vis(vlay, 5) = val5
            gui_vis(vlay, 6) = val5
        End If
        If val1 = 11 Then
            For aa = 11 To 114
                gui_vis(vlay, aa) = val5
            Next
            gui_vis(vlay, 118) = val5
            gui_vis(vlay, 119) = val5
        End If
        If val1 = 130 And Flags(vlay, 11) = 1 Then
            gui_vis(vlay, 130) = val5
            gui_vis(vlay, 131) = val5
            gui_vis(vlay, 162) = val5
        End If
        gui_vis(vlay, val1) = val5
        Set_gui_vis()
    End Sub

    Sub Boarder()
        ' Elements 132 to 141 match neither branch and leave every value unchanged.
        If val1 < 132 Then

            If val4 = 28 Then val5 = val3
            If val4 = 25 Then val5 = 0
            If val4 = 26 Then val5 = 1
            gui_boarder(vlay, val1) = val5
            If val1 = 3 Then                        ' show / hide mainmimic buttons
                gui_boarder(vlay, 4) = val5
                gui_boarder(vlay, 5) = val5
                gui_boarder(vlay, 6) = val5
            End If
            If val1 = 130 And Flags(vlay, 11) = 1 Then  ' volume buttons flag is on
                gui_boarder(vlay, 130) = val5
                gui_boarder(vlay, 131) = val5
                gui_boarder(vlay, 162) = val5
            End If

            If val1 = 11 Then                       ' Show / hide all touch buttons.
                For aa = 11 To 114
                    gui_boarder(vlay, aa) = val5
                Next
            End If
            Set_gui_boarder()
        End If
        If val1 > 141 Then
            If val4 = 28 Then val5 = val3
            If val4 = 25 Then val5 -= 1
            If val4 = 26 Then val5 += 1
            gui_recthick(vlay, val1) = val5
            Set_gui_rectangle()
        End If
    End Sub

    Sub Rectangle()
        ' The width steps by one for 25 and 26 or becomes val3 for 28. 27 leaves it unchanged, and
        ' no range limit is applied.
        val5 = gui_recthick(vlay, val1)
        If val4 = 28 Then val5 = val3
        If val4 = 25 Then val5 -= 1
        If val4 = 26 Then val5 += 1
        gui_recthick(vlay, val1) = val5
        Set_gui_rectangle()
    End Sub

    '****************************************************************************
    '              Serial reader
    '****************************************************************************
    Sub Get_fromcmd()
        inbyte = SerialPort1.ReadByte  ' get parameter from SVI or chr$(sp) to stop
        cmd2 = inbyte
        ' locate cmd from phone app
        Select Case cmd2
            Case 49 To 51
                Call Setcolours()
            Case 52            '4 GRID flag
                inbyte = SerialPort1.ReadByte
                ' Codes 52 to 57 each read one value byte into g_flag(4) to g_flag(9). Only 52
                ' redraws the grid at once.
                g_flag(4) = inbyte
                Displaygrid()
            Case 53            '5
                inbyte = SerialPort1.ReadByte
                g_flag(5) = inbyte
            Case 54            '6
                inbyte = SerialPort1.ReadByte
                g_flag(6) = inbyte
            Case 55            '7
                inbyte = SerialPort1.ReadByte
                g_flag(7) = inbyte
            Case 56            '8
                inbyte = SerialPort1.ReadByte
                g_flag(8) = inbyte

            Case 57            '9
                inbyte = SerialPort1.ReadByte
                g_flag(9) = inbyte

            Case 65            'A
                Call Set_Clear_Flags()
            Case 66 'B
                Call Gset_boarders()
            Case 67            'C
                Call Copy_layer()
            Case 68            'D
                Call Get_AplayerColr()
            Case 69            'E
                Call Get_BplayerColr()
            Case 70            'F
                Call New_Font()
            Case 71            'G
                Call GetLayerx()
            Case 72            'H
                Call Gset_view()
            Case 77            'M
                Call Copy_jpgs()
            Case 78
                Call Copy_Backup()
            Case 79
                Call Copy_Restore()
            Case 80            'P
                Call Show_Jpg()
            Case 82            'R
                Call Load_Layout()
            Case 83            'S
                Call Save_select()
            Case 84            'T
                Call Place_text()
            Case 87            'W
                Call Set_wipe()
            Case 88            'X
                Call Set_xGap()
            Case 89            'Y
                Call Set_yGap()
            Case 90
                Call Get_Pin()
        End Select
        ' Runs after every command, including unlisted codes that do nothing else.
        Set_layout()
    End Sub
    Sub Get_AplayerColr()
        ' Only elements 1 and 2 are accepted. For any other val1 the value byte is not read and
        ' stays in the port for the next read, and values of 20 or more are read but dropped.
        If val1 > 0 And val1 < 3 Then
            val2 = SerialPort1.ReadByte
            If val2 < 20 Then APlayerColr(vlay, val1) = val2
        End If
    End Sub
    Sub Get_BplayerColr()
        If val1 > 0 And val1 < 3 Then
            val2 = SerialPort1.ReadByte
            If val2 < 20 Then BPlayerColr(vlay, val1) = val2
        End If
    End Sub
    Sub Set_Clear_Flags()
        ' The flag index must be below 32 and the value below 9. A value of 9 or more is read but
        ' dropped, and an index of 32 or more leaves its byte unread.
        If val1 < 32 Then
            val2 = SerialPort1.ReadByte
            If val2 < 9 Then Flags(vlay, val1) = val2
        End If
    End Sub
    '*********************************************************************
    '            Copy JPG to from drive
    '*********************************************************************
    Sub Copy_jpgs()
        Dim driveInfo1 As DriveInfo = My.Computer.FileSystem.GetDriveInfo(USBLOC)
        If driveInfo1.IsReady Then
            On Error Resume Next
            CopyErr = 0
            CopyDir = 0
            ' Each of folders 0 to 4 counts once: a copy adds one to CopyDir, and a missing folder
            ' or a failed copy adds one to CopyErr. For example, folders 0 to 2 copied, 3 missing
            ' and 4 failing give CopyDir 3 and CopyErr 2.
            If My.Computer.FileSystem.DirectoryExists(USBLOC & "0") Then
                My.Computer.FileSystem.CopyDirectory(USBLOC & "0", SVILOC & "0", True)
                ' In this one-line If, Err.Clear belongs to the Else part, so the error is cleared
                ' only after a failure, before the next folder is checked.
                If Err.Number = 0 Then CopyDir += 1 Else CopyErr += 1 : Err.Clear()
                TX = "" : Sctx()
            Else
                CopyErr += 1
            End If
            If My.Computer.FileSystem.DirectoryExists(USBLOC & "1") Then
                My.Computer.FileSystem.CopyDirectory(USBLOC & "1", SVILOC & "1", True)
                If Err.Number = 0 Then CopyDir += 1 Else CopyErr += 1 : Err.Clear()
                TX = "" : Sctx()
            Else
                CopyErr += 1
            End If
            If My.Computer.FileSystem.DirectoryExists(USBLOC & "2") Then
                My.Computer.FileSystem.CopyDirectory(USBLOC & "2", SVILOC & "2", True)
                If Err.Number = 0 Then CopyDir += 1 Else CopyErr += 1 : Err.Clear()
                TX = "" : Sctx()
            Else
                CopyErr += 1
            End If
            If My.Computer.FileSystem.DirectoryExists(USBLOC & "3") Then
                My.Computer.FileSystem.CopyDirectory(USBLOC & "3", SVILOC & "3", True)
                If Err.Number = 0 Then CopyDir += 1 Else CopyErr += 1 : Err.Clear()
                TX = "" : Sctx()
            Else
                CopyErr += 1
            End If
            If My.Computer.FileSystem.DirectoryExists(USBLOC & "4") Then
                My.Computer.FileSystem.CopyDirectory(USBLOC & "4", SVILOC & "4", True)
                If Err.Number = 0 Then CopyDir += 1 Else CopyErr += 1 : Err.Clear()
                TX = "" : Sctx()
            Else
                CopyErr += 1
            End If
            On Error GoTo 0
        Else
            CopyErr = &H7
        End If
        ' Three replies follow: byte 6 with 6 and the copy count, byte 6 with 7 and the error
        ' count, then byte 6 with 5.
        TX = Chr(6) + Chr(6) + Chr(CopyDir) : Sctx() ' positve acknolage
        TX = Chr(6) + Chr(7) + Chr(CopyErr) : Sctx() ' positve acknolage
        TX = Chr(6) + Chr(5) : Sctx()
    End Sub

    Sub Get_Pin()
        inbyte = SerialPort1.ReadByte
        ' Only element 20 is accepted. Text framed by byte 12 and ended by byte 13 is gathered
        ' into cmd2, and the read blocks until byte 13 arrives. If the first byte is not 12 and
        ' this was reached from Get_fromcmd, cmd2 still holds "90" and none of the tests match.
        If val1 = 20 Then
            If inbyte = 12 Then
                cmd2 = ""
                While inbyte <> 13
                    inbyte = SerialPort1.ReadByte
                    If inbyte <> 13 Then cmd2 += Chr(inbyte)
                End While
            End If
            If cmd2 = "PF0" Then g_flag(11) = 0
            If cmd2 = "PF1" Then g_flag(11) = 1
            ' R restarts Windows and S shuts it down at once; -f forces running applications to
            ' close and -t 00 gives no delay.
            If cmd2 = "R" Then Shell("shutdown -r -f -t 00")
            If cmd2 = "S" Then Shell("shutdown -s -f -t 00")
        End If
    End Sub
    Sub Copy_Backup()
        inbyte = SerialPort1.ReadByte
        If val1 = 20 Then
            If inbyte = 12 Then
                cmd2 = ""
                While inbyte <> 13
                    inbyte = SerialPort1.ReadByte
                    If inbyte <> 13 Then cmd2 += Chr(inbyte)
                End While
                CopyErr = 0 : CopyDir = 0
                ' Any error from here on jumps to L0, which still sends the replies. An error in
                ' GetDriveInfo or in the copy leaves both counts at 0.
                On Error GoTo L0
                Dim driveInfo1 As DriveInfo = My.Computer.FileSystem.GetDriveInfo(cmd2)
                If driveInfo1.IsReady Then
                    ' The whole SVILOC tree is copied into SVIBackup on the named drive,
                    ' overwriting files of the same name.
                    My.Computer.FileSystem.CopyDirectory(SVILOC, cmd2 + "\SVIBackup", True)
                    CopyDir += 1
                    On Error GoTo 0

                Else
                    CopyErr = &H7
                End If
L0:
                ' Replies go error count first, then copy count, the reverse of Copy_jpgs and
                ' Copy_Restore.
                TX = Chr(6) + Chr(7) + Chr(CopyErr) : Sctx()
                TX = Chr(6) + Chr(6) + Chr(CopyDir) : Sctx()
                TX = Chr(6) + Chr(5) : Sctx()
            End If
        End If
    End Sub
    Sub Copy_Restore()
        inbyte = SerialPort1.ReadByte
        If val1 = 20 Then
            If inbyte = 12 Then
                cmd2 = ""
                While inbyte <> 13
                    inbyte = SerialPort1.ReadByte
                    If inbyte <> 13 Then cmd2 = cmd2 + Chr(inbyte)
                End While
                ' Text of two characters or fewer gets no copy and no reply, so "E:" is ignored
                ' while "E:\" is accepted.
                If Len(cmd2) > 2 Then
                    aa = dd
                    CopyErr = 0 : CopyDir = 0
                    Dim driveInfo1 As DriveInfo = My.Computer.FileSystem.GetDriveInfo(cmd2)
                    If driveInfo1.IsReady Then
                        On Error Resume Next
                        ' The backup overwrites files of the same name under SVILOC, and a missing
                        ' SVIBackup folder counts as one error.
                        If My.Computer.FileSystem.DirectoryExists(cmd2 & "\SVIBackup") Then
                            My.Computer.FileSystem.CopyDirectory(cmd2 & "\SVIBackup", SVILOC, True)
                            If Err.Number = 0 Then CopyDir += 1 Else CopyErr += 1
                        Else
                            CopyErr += 1
                        End If
                        On Error GoTo 0
                    Else
                        CopyErr = &H7
                    End If
                    TX = Chr(6) + Chr(6) + Chr(CopyDir) : Sctx() ' positve acknolage
                    TX = Chr(6) + Chr(7) + Chr(CopyErr) : Sctx() ' positve acknolage
                    TX = Chr(6) + Chr(5) : Sctx()
                End If
            End If
        End If
    End Sub

End Class
