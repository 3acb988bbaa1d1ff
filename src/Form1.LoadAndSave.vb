' Stores the form's settings arrays in plain text files in the working directory, with one value
' per line, and reads some of them back. A Save and Load pair walks the same nested loops: the
' outer index runs 0 to 9 and the inner index runs over a fixed range or 0 to GUI_Last. A file
' therefore reads back cleanly only while GUI_Last and these bounds match the values used when it
' was written. All routines share filename, FileNum, dd and ee, which are not declared locally, so
' no two routines should run at the same time. CreateDefaults fills the layout arrays with fixed
' values and writes each one through its Save routine, and SetUpFonts does the same for the font
' list.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scratch value that CreateDefaults uses to carry each array's default into its inner loop.
    ''' </summary>
    Dim xx As Integer

    ''' <summary>
    ''' Reads 160 lines (10 rows of 16) into Flags. A short file raises at end of file and a
    ''' non-numeric line fails in CInt, and either error leaves the routine before FileClose.
    ''' </summary>
    Public Sub Load_settings()
        filename = "Settings.txt"
        ' FreeFile returns a file number not held by any open file, so each routine can reuse
        ' FileNum without clashing.
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        For dd = 0 To 9
            For ee = 0 To 15
                Flags(dd, ee) = CInt(LineInput(FileNum))
            Next
        Next
        FileClose(FileNum)
    End Sub


    ''' <summary>
    ''' Expects 10 × (GUI_Last + 1) lines, which is the count Save_rect writes.
    ''' </summary>
    Public Sub Load_rect()
        filename = "gui_Recbdr.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                gui_recthick(dd, ee) = CInt(LineInput(FileNum))
            Next
        Next
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Reads 140 lines (14 per row) as raw strings with no numeric conversion, matching Save_text.
    ''' </summary>
    Public Sub Load_text()
        filename = "Gui_text.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        For dd = 0 To 9
            For ee = 0 To 13
                gui_showtext(dd, ee) = LineInput(FileNum)
            Next
        Next
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Loads image paths and moves any path that starts with D:\ under the folder in SVILOC.
    ''' </summary>
    Public Sub Load_jpg()
        Dim rr As String
        filename = "gui_jpgs.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        ' Set after FileOpen, so a missing file still raises. Errors while reading lines do not
        ' stop the loop; a line that cannot be read leaves its slot empty.
        On Error Resume Next
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                ' Clearing rr first means a failed LineInput, skipped by Resume Next, stores an
                ' empty string instead of the previous line's path.
                rr = ""
                rr = LineInput(FileNum)
                If rr <> "" Then
                    ' Example: "D:\pics\a.jpg" has length 13, so Right(rr, 10) gives "pics\a.jpg",
                    ' and the next line prefixes it with SVILOC.
                    If Strings.Left(rr, 3) = "D:\" Then
                        aa = Len(rr)
                        rr = Strings.Right(rr, aa - 3)
                        rr = SVILOC + rr
                    End If
                End If
                gui_jpg(dd, ee) = rr
            Next
        Next
        ' FileClose also runs under Resume Next, so errors here are ignored.
        FileClose(FileNum)
        ' Restores normal error raising for code that runs after this routine.
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Reads 40 lines that alternate between the two arrays: A(0,1), B(0,1), A(0,2), B(0,2), A(1,1)
    ''' and so on. Column 0 of both arrays is never read.
    ''' </summary>
    Public Sub Load_playerColours()
        filename = "PlayerColr.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        For dd = 0 To 9
            For ee = 1 To 2
                APlayerColr(dd, ee) = CInt(LineInput(FileNum))
                BPlayerColr(dd, ee) = CInt(LineInput(FileNum))
            Next
        Next
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Writes the same interleaved A/B order that Load_playerColours reads, so the two routines
    ''' must change together.
    ''' </summary>
    Public Sub Save_playerColours()
        filename = "PlayerColr.txt"
        FileNum = FreeFile()
        ' OpenMode.Output creates the file or truncates an existing one before writing.
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 0 To 9
            For ee = 1 To 2
                PrintLine(FileNum, APlayerColr(dd, ee))
                PrintLine(FileNum, BPlayerColr(dd, ee))
            Next
        Next
        FileClose(FileNum)
    End Sub
    ''' <summary>
    ''' Writes gui_jpg as it is held in memory, so paths that Load_jpg rewrote are saved in their
    ''' SVILOC form, not their original D:\ form.
    ''' </summary>
    Public Sub Save_jpg()
        filename = "gui_jpgs.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                PrintLine(FileNum, gui_jpg(dd, ee))
            Next
        Next
        FileClose(FileNum)
    End Sub
    ''' <summary>
    ''' Writes 21 lines, for indices 0 to 20 of g_flag.
    ''' </summary>
    Public Sub Save_g_flags()
        filename = "g_flags.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 0 To 20
            PrintLine(FileNum, g_flag(dd))
        Next

        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Writes two files one after the other with the same row and column layout. FileNum is reused
    ''' for the second file once the first is closed.
    ''' </summary>
    Public Sub Save_frbkcolrs()
        filename = "gui_FrColr.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                PrintLine(FileNum, gui_FRcolr(dd, ee))
            Next
        Next
        FileClose(FileNum)

        ' The background colours go to a separate file in the same order as the foreground
        ' colours.
        filename = "gui_BkColr.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                PrintLine(FileNum, gui_BKColr(dd, ee))
            Next
        Next
        FileClose(FileNum)
    End Sub

    Public Sub Save_locx()
        filename = "Gui_Locx.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                PrintLine(FileNum, gui_locx(dd, ee))
            Next
        Next
        FileClose(FileNum)
    End Sub
    Public Sub Save_locy()
        filename = "Gui_Locy.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                PrintLine(FileNum, gui_locy(dd, ee))
            Next
        Next
        FileClose(FileNum)
    End Sub
    Public Sub Save_sizex()
        filename = "Gui_sizex.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                PrintLine(FileNum, gui_sizex(dd, ee))
            Next
        Next
        FileClose(FileNum)
    End Sub
    Public Sub Save_sizey()
        filename = "Gui_sizey.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                PrintLine(FileNum, gui_sizey(dd, ee))
            Next
        Next
        FileClose(FileNum)
    End Sub
    Public Sub Save_boarder()
        filename = "gui_boarder.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                PrintLine(FileNum, gui_boarder(dd, ee))
            Next
        Next
        FileClose(FileNum)
    End Sub
    Public Sub Save_vis()
        filename = "gui_vis.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 0 To 9
            For ee = 0 To GUI_Last

                PrintLine(FileNum, gui_vis(dd, ee))
            Next
        Next
        FileClose(FileNum)
    End Sub
    Public Sub Save_fontSize()
        filename = "gui_FontSize.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                PrintLine(FileNum, gui_Fontsize(dd, ee))
            Next
        Next
        FileClose(FileNum)
    End Sub

    Public Sub Save_fontname()
        filename = "gui_FontName.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                PrintLine(FileNum, Gui_Fontname(dd, ee))
            Next
        Next
        FileClose(FileNum)
    End Sub
    Public Sub Save_fonttype()
        filename = "gui_FontType.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                PrintLine(FileNum, gui_fonttype(dd, ee))
            Next
        Next
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Writes 40 lines for indices 1 to 40, so slot 0 of textfont is not saved.
    ''' </summary>
    Public Sub Save_textfonts()
        filename = "TextFonts.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 1 To 40
            PrintLine(FileNum, textfont(dd))
        Next
        FileClose(FileNum)
    End Sub
    ''' <summary>
    ''' Writes 60 lines: red, green and blue for each of 20 entries, in that order per entry.
    ''' </summary>
    Public Sub Save_color()
        filename = "colourSw.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 0 To 19
            PrintLine(FileNum, colred(dd))
            PrintLine(FileNum, colgreen(dd))
            PrintLine(FileNum, colblue(dd))
        Next

        FileClose(FileNum)
    End Sub
    ''' <summary>
    ''' Writes the 160-line layout that Load_settings reads.
    ''' </summary>
    Public Sub Save_settings()
        filename = "Settings.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 0 To 9
            For ee = 0 To 15
                PrintLine(FileNum, Flags(dd, ee))
            Next
        Next
        FileClose(FileNum)
    End Sub

    Public Sub Save_rect()
        filename = "gui_Recbdr.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                PrintLine(FileNum, gui_recthick(dd, ee))
            Next
        Next
        FileClose(FileNum)
    End Sub

    Public Sub Save_text()
        filename = "Gui_text.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Output)
        For dd = 0 To 9
            For ee = 0 To 13
                PrintLine(FileNum, gui_showtext(dd, ee))
            Next
        Next
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Overwrites the layout files with fixed defaults whatever they held before. Save_text at the
    ''' end writes gui_showtext's current contents, because this routine does not set them.
    ''' </summary>
    Public Sub CreateDefaults()
        ' defaults for screen positions
        For dd = 0 To 9
            ' xx is reset for each row but never changes, so every cell gets 5.
            xx = 5
            For ee = 0 To GUI_Last
                gui_locx(dd, ee) = xx
            Next
        Next
        Save_locx()
        For dd = 0 To 9
            xx = 5
            For ee = 0 To GUI_Last
                gui_locy(dd, ee) = xx
            Next
        Next
        Save_locy()
        For dd = 0 To 9
            xx = 50
            ' The inner loop starts at column 1; column 0 is set separately below, giving 1300 by
            ' 700 for column 0 and 50 by 20 for every other column.
            For ee = 1 To GUI_Last
                gui_sizex(dd, ee) = xx
            Next
            gui_sizex(dd, 0) = 1300
        Next
        Save_sizex()

        For dd = 0 To 9
            xx = 20
            For ee = 1 To GUI_Last
                gui_sizey(dd, ee) = xx
            Next
            gui_sizey(dd, 0) = 700
        Next
        Save_sizey()

        For dd = 0 To 9
            ' Borders default to -1 in every cell, and visibility below uses the same value.
            xx = -1
            For ee = 0 To GUI_Last
                gui_boarder(dd, ee) = xx
            Next
        Next
        Save_boarder()

        For dd = 0 To 9
            xx = 5
            For ee = 0 To GUI_Last
                gui_recthick(dd, ee) = xx
            Next
        Next
        Save_rect()

        For dd = 0 To 9
            xx = -1
            For ee = 0 To GUI_Last
                gui_vis(dd, ee) = xx
            Next
        Next
        Save_vis()
        For dd = 0 To 9
            xx = 20
            For ee = 0 To GUI_Last
                gui_Fontsize(dd, ee) = xx
            Next
        Next
        Save_fontSize()
        For dd = 0 To 9
            xx = 1
            For ee = 0 To GUI_Last
                ' The font name is the literal "ARIAL"; the xx assigned above is not used in this
                ' loop.
                Gui_Fontname(dd, ee) = "ARIAL"
            Next
        Next
        Save_fontname()

        For dd = 0 To 9
            xx = 1
            For ee = 0 To GUI_Last
                gui_fonttype(dd, ee) = xx
            Next
        Next
        Save_fonttype()
        Save_text()
    End Sub

    ''' <summary>
    ''' Fills font slots 1 to 13 and then saves all 40 slots, so slots 14 to 40 are written with
    ''' whatever textfont already holds.
    ''' </summary>
    Public Sub SetUpFonts()
        textfont(1) = "Microsoft Sans Serif"
        textfont(2) = "Arial"
        textfont(3) = "Arial Rounded MT"
        textfont(4) = "Bahnschrift"
        textfont(5) = "Dseg7 Classic"
        textfont(6) = "Courier New"
        textfont(7) = "Dabai"
        textfont(8) = "Calibri"
        textfont(9) = "Impact"
        textfont(10) = "Lucida Console"
        textfont(11) = "Palatino linotype"
        textfont(12) = "Terminal"
        textfont(13) = "Verdana"
        Save_textfonts()
    End Sub
End Class
