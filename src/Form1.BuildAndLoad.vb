' Lays out and styles the scoreboard's display elements, and loads their saved settings from text
' files. Each element's position, size, font, colours and visibility sit in arrays indexed by the
' current layout (vlay) and the element number. The Load_ routines fill those arrays line by line,
' and the BuildG routines rewrite positions from one anchor element per module. Both call
' Set_gui_loc after all writes. The layout scratch fields below are shared between routines, so
' values left by one Build call are seen by the next.
Imports System.IO.Ports
Imports System.Timers
Imports System.Threading
Imports System.Reflection

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds a character code as text: the layout's flag plus 64, raised to 66 when lower; Chr
    ''' turns it into the logo letter.
    ''' </summary>
    Dim Logosuffix As String
    Dim fontName As String
    ''' <summary>
    ''' Working widths, height, font and position shared by the BuildG routines; they keep their
    ''' values after a routine returns.
    ''' </summary>
    Dim xsize1 As Integer
    Dim xsize2 As Integer
    Dim xsize3 As Integer
    Dim xsize4 As Integer
    Dim ysize As Integer
    Dim fontSize As Integer
    Dim fontType As Integer
    Dim fcolour As Integer
    Dim locxx As Integer
    Dim locyy As Integer

    ''' <summary>
    ''' Picture boxes for the two team logos; Set_team_Logo2 resets both to the placeholder image.
    ''' </summary>
    Private WithEvents gui151 As PictureBox
    Friend WithEvents gui152 As PictureBox


    ''' <summary>
    ''' Lays out a 13-row by 4-column grid anchored at element 11, only while g_flag(11) is 0; the
    ''' columns are elements 11-23, 89-101, 37-49 and 63-75.
    ''' </summary>
    Sub BuildG1()
        If g_flag(11) = 0 Then  'text boxes
            locxx = gui_locx(vlay, 11)
            locyy = gui_locy(vlay, 11)                 'build GUI for team names
            ysize = gui_sizey(vlay, 11)
            xsize1 = gui_sizex(vlay, 11)
            xsize2 = gui_sizex(vlay, 89)
            xsize3 = gui_sizex(vlay, 37)
            ' The fourth column takes the first column's width, not its own stored width.
            xsize4 = xsize1
            fontSize = gui_Fontsize(vlay, 11)
            fontType = gui_fonttype(vlay, 11)
            For dd = 11 To 23
                gui_locx(vlay, dd) = locxx
                gui_locy(vlay, dd) = locyy
                gui_sizex(vlay, dd) = xsize1
                gui_sizey(vlay, dd) = ysize
                gui_Fontsize(vlay, dd) = fontSize
                gui_fonttype(vlay, dd) = fontType
                ' Every grid cell gets the font of element 11, with the name taken from
                ' textfont(fontNum) rather than the stored name.
                Gui_Fontname(vlay, dd) = textfont(fontNum)
                ' Rows step down by height plus gap, e.g. y 50, ysize 30, ygap 5 gives 50, 85,
                ' 120, and the 13th row lands at 50 + 12*35 = 470.
                locyy = locyy + ygap + ysize  'any adjustements need before next module starts ?
            Next dd
            ' Each column restarts from the anchor's y and moves right by the widths before it,
            ' e.g. x 100, xsize1 200, xgap 10, xsize2 50 puts column 2 at 310 and column 3 at 370.
            locxx = gui_locx(vlay, 11)
            locyy = gui_locy(vlay, 11)
            locxx = locxx + xsize1 + xgap
            For dd = 89 To 101
                gui_locx(vlay, dd) = locxx
                gui_locy(vlay, dd) = locyy
                gui_sizex(vlay, dd) = xsize2
                gui_sizey(vlay, dd) = ysize
                gui_Fontsize(vlay, dd) = fontSize
                gui_fonttype(vlay, dd) = fontType
                Gui_Fontname(vlay, dd) = textfont(fontNum)
                locyy = locyy + ygap + ysize  'any adjustements need before next module starts ?
            Next dd
            locxx = gui_locx(vlay, 11)
            locyy = gui_locy(vlay, 11)
            locxx = locxx + xsize1 + xgap + xsize2 + xgap
            For dd = 37 To 49
                gui_locx(vlay, dd) = locxx
                gui_locy(vlay, dd) = locyy
                gui_sizex(vlay, dd) = xsize3
                gui_sizey(vlay, dd) = ysize
                gui_Fontsize(vlay, dd) = fontSize
                gui_fonttype(vlay, dd) = fontType
                Gui_Fontname(vlay, dd) = textfont(fontNum)
                locyy = locyy + ygap + ysize  'any adjustements need before next module starts ?
            Next dd
            locxx = gui_locx(vlay, 11)
            locyy = gui_locy(vlay, 11)
            locxx = locxx + xsize1 + xgap + xsize2 + xgap + xsize3 + xgap
            For dd = 63 To 75
                gui_locx(vlay, dd) = locxx
                gui_locy(vlay, dd) = locyy
                gui_sizex(vlay, dd) = xsize4
                gui_sizey(vlay, dd) = ysize
                gui_Fontsize(vlay, dd) = fontSize
                gui_fonttype(vlay, dd) = fontType
                Gui_Fontname(vlay, dd) = textfont(fontNum)
                locyy = locyy + ygap + ysize  'any adjustements need before next module starts ?
            Next dd
            ' Called only after all four columns are written.
            Set_gui_loc()
        End If
    End Sub


    ''' <summary>
    ''' Builds a second 13 by 4 grid anchored at element 24, with columns 24-36, 102-114, 50-62 and
    ''' 76-88, only while g_flag(11) is 0.
    ''' </summary>
    Sub BuildG2()     'NUM
        If g_flag(11) = 0 Then
            locxx = gui_locx(vlay, 24)
            locyy = gui_locy(vlay, 24)                 'build GUI for team names
            ' Height and widths come from the first grid's elements 11, 89 and 37, so both grids
            ' line up in width.
            ysize = gui_sizey(vlay, 11)
            xsize1 = gui_sizex(vlay, 11)
            xsize2 = gui_sizex(vlay, 89)
            xsize3 = gui_sizex(vlay, 37)
            xsize4 = xsize1
            For dd = 24 To 36
                gui_locx(vlay, dd) = locxx
                gui_locy(vlay, dd) = locyy
                gui_sizex(vlay, dd) = xsize1
                gui_sizey(vlay, dd) = ysize
                ' fontSize and fontType are not re-read here; they are whatever the last Build
                ' call left in the shared fields, which is element 11's font when BuildG1 ran just
                ' before.
                gui_Fontsize(vlay, dd) = fontSize
                gui_fonttype(vlay, dd) = fontType
                Gui_Fontname(vlay, dd) = textfont(fontNum)
                locyy = locyy + ysize + ygap  'any adjustements need before next module starts ?
            Next dd
            locxx = gui_locx(vlay, 24)
            locyy = gui_locy(vlay, 24)
            locxx = locxx + xsize1 + xgap
            For dd = 102 To 114
                gui_locx(vlay, dd) = locxx
                gui_locy(vlay, dd) = locyy
                gui_sizex(vlay, dd) = xsize2
                gui_sizey(vlay, dd) = ysize
                gui_Fontsize(vlay, dd) = fontSize
                gui_fonttype(vlay, dd) = fontType
                Gui_Fontname(vlay, dd) = textfont(fontNum)
                locyy = locyy + ysize + ygap  'any adjustements need before next module starts ?
            Next dd
            locxx = gui_locx(vlay, 24)
            locyy = gui_locy(vlay, 24)
            locxx = locxx + xsize1 + xgap + xsize2 + xgap
            For dd = 50 To 62
                gui_locx(vlay, dd) = locxx
                gui_locy(vlay, dd) = locyy
                gui_sizex(vlay, dd) = xsize3
                gui_sizey(vlay, dd) = ysize
                gui_Fontsize(vlay, dd) = fontSize
                gui_fonttype(vlay, dd) = fontType
                Gui_Fontname(vlay, dd) = textfont(fontNum)
                locyy = locyy + ysize + ygap  'any adjustements need before next module starts ?
            Next dd
            locxx = gui_locx(vlay, 24)
            locyy = gui_locy(vlay, 24)
            locxx = locxx + xsize1 + xgap + xsize2 + xgap + xsize3 + xgap
            For dd = 76 To 88
                gui_locx(vlay, dd) = locxx
                gui_locy(vlay, dd) = locyy
                gui_sizex(vlay, dd) = xsize4
                gui_sizey(vlay, dd) = ysize
                gui_Fontsize(vlay, dd) = fontSize
                gui_fonttype(vlay, dd) = fontType
                Gui_Fontname(vlay, dd) = textfont(fontNum)
                locyy = locyy + ysize + ygap  'any adjustements need before next module starts ?
            Next dd
            Set_gui_loc()
        End If
    End Sub

    ''' <summary>
    ''' Lays out one row: text box 3, text box 4, a column of four small indicators (132-135), then
    ''' text boxes 5 and 6. The anchor and all sizes, fonts and colours come from element 3.
    ''' </summary>
    Sub BuildG3()  'Time and Down Module
        locxx = gui_locx(vlay, 3)
        locyy = gui_locy(vlay, 3)                 'build GUI for Down and Time Module
        ysize = gui_sizey(vlay, 3) 'text in the DOWN and TIMER text boxes - assume the two text boxes are the same size no matter how large or small they are
        xsize1 = gui_sizex(vlay, 3)
        xsize2 = gui_sizex(vlay, 132)
        fontSize = gui_Fontsize(vlay, 3) 'get the font Size 
        fontType = gui_fonttype(vlay, 3) 'get the font Style
        fontName = Gui_Fontname(vlay, 3) 'get the font
        ' fcolour and bcolour are colour table numbers; colred, colgreen and colblue give each
        ' one's components.
        fcolour = gui_FRcolr(vlay, 3) 'get Colours
        Dim bcolour As Integer
        bcolour = gui_BKColr(vlay, 3)
        ' Makes elements 3-6 visible and gives them element 3's fore and back colours, as numbers
        ' and as RGB parts.
        For dd = 3 To 6
            gui_vis(vlay, dd) = True 'enable module text boxes
            gui_frRed(vlay, dd) = colred(fcolour)   'LTRED?
            gui_frGreen(vlay, dd) = colgreen(fcolour)   'LTRED?
            gui_frBlue(vlay, dd) = colblue(fcolour)   'LTRED?
            gui_bkRed(vlay, dd) = colred(bcolour)   'LTRED?
            gui_bkGreen(vlay, dd) = colgreen(bcolour)   'LTRED?
            gui_bkBlue(vlay, dd) = colblue(bcolour)   'LTRED?
            gui_FRcolr(vlay, dd) = fcolour
            gui_BKColr(vlay, dd) = bcolour
        Next dd
        For dd = 132 To 135
            gui_vis(vlay, dd) = True 'enable module text boxes
            gui_FRcolr(vlay, dd) = 2

            ' Indicators are one eighth of the text height, e.g. ysize 80 gives 10 by 10.
            gui_sizex(vlay, dd) = ysize / 8
            gui_sizey(vlay, dd) = ysize / 8
            gui_FRcolr(vlay, dd) = fcolour
        Next dd
        ' Set_FR_time reads the shared fcolour set above, so it must follow that assignment.
        Set_FR_time()

        gui_locx(vlay, 3) = locxx
        gui_locy(vlay, 3) = locyy
        gui_sizex(vlay, 3) = xsize1
        gui_sizey(vlay, 3) = ysize

        ' Text box 4 sits one width and one gap to the right of text box 3 and shares its top
        ' edge.
        locxx = locxx + xsize1 + xgap
        gui_locx(vlay, 4) = locxx 'timer text box
        gui_locy(vlay, 4) = locyy
        gui_sizex(vlay, 4) = xsize1
        gui_sizey(vlay, 4) = ysize
        gui_Fontsize(vlay, 4) = fontSize
        gui_fonttype(vlay, 4) = fontType
        Gui_Fontname(vlay, 4) = fontName
        Dim r, rh As Integer
        ' r is the indicator size, used as the vertical step within the text height.
        r = ysize / 8
        rh = r / 2
        ' A double gap separates the timer box from the indicator column.
        locxx = locxx + xsize1 + xgap * 2 'change X start for the next line 
        gui_locx(vlay, 132) = locxx
        ' Indicators stack at offsets 0, 2r, 5r and 6.8r; with ysize 80 (r 10) they sit 0, 20, 50
        ' and 68 below the row top.
        gui_locy(vlay, 132) = locyy + r * 0
        gui_locx(vlay, 133) = locxx
        gui_locy(vlay, 133) = locyy + r * 2
        gui_locx(vlay, 134) = locxx
        gui_locy(vlay, 134) = locyy + r * 5
        gui_locx(vlay, 135) = locxx
        gui_locy(vlay, 135) = locyy + r * 6.8

        gui_sizex(vlay, 132) = r 'force all shot Ox indicators to the same size
        gui_sizex(vlay, 132) = r
        gui_sizey(vlay, 133) = r
        gui_sizex(vlay, 133) = r
        gui_sizey(vlay, 134) = r
        gui_sizex(vlay, 134) = r
        gui_sizex(vlay, 135) = r
        gui_sizey(vlay, 135) = r
        ' Moves right past the indicator column (width r) plus a double gap before placing text
        ' box 5.
        locxx = locxx + r + xgap * 2 'change X start for the next line

        gui_locx(vlay, 5) = locxx 'down num text box
        gui_locy(vlay, 5) = locyy
        gui_sizex(vlay, 5) = xsize1
        gui_sizey(vlay, 5) = ysize
        gui_Fontsize(vlay, 5) = fontSize
        gui_fonttype(vlay, 5) = fontType
        Gui_Fontname(vlay, 5) = fontName

        ' Text box 6 follows text box 5 with one gap, all four boxes having the same width xsize1.
        locxx = locxx + xsize1 + xgap
        gui_locx(vlay, 6) = locxx
        gui_locy(vlay, 6) = locyy
        gui_sizex(vlay, 6) = xsize1
        gui_sizey(vlay, 6) = ysize
        gui_Fontsize(vlay, 6) = fontSize
        gui_fonttype(vlay, 6) = fontType
        Gui_Fontname(vlay, 6) = fontName
        ' Positions are written before the back colours are set.
        Set_gui_loc()
        Set_gui_bkcolr()

    End Sub

    ''' <summary>
    ''' Lays out text box 130, a small indicator (162) and text box 131 in one row, anchored at
    ''' element 130 and styled from element 130's font and colours.
    ''' </summary>
    Sub BuildG4()
        locxx = gui_locx(vlay, 130)
        locyy = gui_locy(vlay, 130)
        ysize = gui_sizey(vlay, 130)
        xsize1 = gui_sizex(vlay, 130)
        xsize2 = gui_sizex(vlay, 162)
        fontSize = gui_Fontsize(vlay, 130) 'get the font Size 
        fontType = gui_fonttype(vlay, 130) 'get the font Style
        fontName = Gui_Fontname(vlay, 130) 'get the font
        fcolour = gui_FRcolr(vlay, 130) 'get Colours
        Dim bcolour As Integer
        bcolour = gui_BKColr(vlay, 130)
        ' Elements 130 and 131 become visible with element 130's fore and back colours.
        For dd = 130 To 131
            gui_vis(vlay, dd) = True 'enable module text boxes
            gui_frRed(vlay, dd) = colred(fcolour)   'LTRED?
            gui_frGreen(vlay, dd) = colgreen(fcolour)   'LTRED?
            gui_frBlue(vlay, dd) = colblue(fcolour)   'LTRED?
            gui_bkRed(vlay, dd) = colred(bcolour)   'LTRED?
            gui_bkGreen(vlay, dd) = colgreen(bcolour)   'LTRED?
            gui_bkBlue(vlay, dd) = colblue(bcolour)   'LTRED?
            gui_FRcolr(vlay, dd) = fcolour
            gui_BKColr(vlay, dd) = bcolour
        Next dd

        ' The indicator is sized to one eighth of the text height and gets the fore colour number.
        dd = 162
        gui_sizex(vlay, dd) = ysize / 8
        gui_sizey(vlay, dd) = ysize / 8
        gui_FRcolr(vlay, dd) = fcolour
        ' Set_FR_Shot uses the fcolour read above, so it must come after that line.
        Set_FR_Shot()

        gui_locx(vlay, 130) = locxx
        gui_locy(vlay, 130) = locyy
        gui_sizex(vlay, 130) = xsize1
        gui_sizey(vlay, 130) = ysize
        Dim r, rh As Integer
        r = ysize / 8
        rh = r / 2
        locxx = locxx + xsize1 + xgap 'change X start for the next line
        gui_locx(vlay, 162) = locxx 'Down / Draw indicator
        ' The indicator sits near the bottom of the row: with ysize 80, r is 10 and it is placed
        ' 60 below the row top, one gap right of box 130.
        gui_locy(vlay, 162) = locyy + r * 6
        gui_sizex(vlay, 162) = r
        gui_sizey(vlay, 162) = r
        ' Box 131 starts after the indicator's width r plus one gap, e.g. indicator at x 310 with
        ' xgap 10 puts box 131 at 330.
        locxx = locxx + r + xgap
        gui_locx(vlay, 131) = locxx 'shot clock text box
        gui_locy(vlay, 131) = locyy
        gui_sizex(vlay, 131) = xsize1
        gui_sizey(vlay, 131) = ysize
        gui_Fontsize(vlay, 130) = fontSize
        gui_fonttype(vlay, 130) = fontType
        Gui_Fontname(vlay, 130) = fontName
        gui_Fontsize(vlay, 131) = fontSize
        gui_fonttype(vlay, 131) = fontType
        Gui_Fontname(vlay, 131) = fontName
        Set_gui_loc()
        Set_gui_bkcolr()

    End Sub

    ''' <summary>
    ''' Sets the RGB fore colour of elements 130 and 131 from the shared fcolour, then calls
    ''' Set_gui_FrColr; element 162 is not covered here.
    ''' </summary>
    Sub Set_FR_Shot()
        For dd = 130 To 131
            gui_frRed(vlay, dd) = colred(fcolour)   'LTRED?
            gui_frGreen(vlay, dd) = colgreen(fcolour)   'LTRED?
            gui_frBlue(vlay, dd) = colblue(fcolour)   'LTRED?
        Next dd
        Set_gui_FrColr()
    End Sub

    ''' <summary>
    ''' Sets the RGB fore colour of text boxes 3-6 and indicators 132-135 from the shared fcolour,
    ''' so a caller must set fcolour first.
    ''' </summary>
    Sub Set_FR_time()


        For dd = 3 To 6
            gui_frRed(vlay, dd) = colred(fcolour)
            gui_frGreen(vlay, dd) = colgreen(fcolour)
            gui_frBlue(vlay, dd) = colblue(fcolour)
        Next dd

        For dd = 132 To 135
            gui_frRed(vlay, dd) = colred(fcolour)
            gui_frGreen(vlay, dd) = colgreen(fcolour)
            gui_frBlue(vlay, dd) = colblue(fcolour)
        Next dd
        Set_gui_FrColr()
    End Sub

    ''' <summary>
    ''' Copies the fore and back colour numbers in val2 to val5 onto elements 1 and 2 of the current
    ''' layout, then calls Convertall.
    ''' </summary>
    Sub Set_Team_colours()
        gui_FRcolr(vlay, 1) = val2
        gui_BKColr(vlay, 1) = val3
        gui_FRcolr(vlay, 2) = val4
        gui_BKColr(vlay, 2) = val5
        Convertall()

    End Sub

    ''' <summary>
    ''' Builds each team's logo name from its team number and a letter picked by Flags(vlay, 10),
    ''' e.g. team 13 with flag 2 gives 3 and code 66, so "3B".
    ''' </summary>
    Sub Set_team_logo1()
        ' Numbers above 10 drop by 10 once, so 14 becomes 4 while 25 becomes 15.
        If TeamANo > 10 Then TeamANo = TeamANo - 10
        If TeamBNo > 10 Then TeamBNo = TeamBNo - 10
        Logosuffix = (Flags(vlay, 10) + 64)
        ' A flag of 0 or below would give a code under 65, so the letter falls back to code 66.
        If Logosuffix < 65 Then
            Logosuffix = 66
        End If
        TeamAlogo = TeamANo & Chr(Logosuffix)
        TeamBlogo = TeamBNo & Chr(Logosuffix)
        Set_team_Logo2()
    End Sub

    ''' <summary>
    ''' Shows the placeholder image on both logo boxes first, then records each team's logo path for
    ''' Set_JPG.
    ''' </summary>
    Sub Set_team_Logo2()
        ' A relative path resolves against the current working directory, and Image.FromFile
        ' throws FileNotFoundException if the file is missing.
        gui151.Image = Image.FromFile("NoImage.jpg")
        gui152.Image = Image.FromFile("NoImage.jpg")
        cmd2 = TeamAlogo
        ' The path is SVILOC, then the "0\" folder, then the logo name plus ".jpg"; SVILOC must
        ' end with a separator for the parts to join.
        filename = SVILOC & "0\" & cmd2 & ".jpg"
        gui_jpg(vlay, 151) = filename
        cmd2 = TeamBlogo
        filename = SVILOC & "0\" & cmd2 & ".jpg"
        gui_jpg(vlay, 152) = filename
        Set_JPG()

    End Sub

    ''' <summary>
    ''' Reads 21 lines into g_flag(0) to g_flag(20), one value per line in index order.
    ''' </summary>
    Sub Load_g_flags()
        filename = "g_flags.txt"
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        For dd = 0 To 20
            g_flag(dd) = LineInput(FileNum)
        Next
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Each file holds one line per element for layouts 0 to 9 in turn, i.e. 10 * (GUI_Last + 1)
    ''' lines; a shorter file makes LineInput fail at end of file.
    ''' </summary>
    Sub Load_frbkcolrs()
        filename = "gui_FrColr.txt" ' load gui fore colours
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        ' Layout is the outer loop, so a file's first GUI_Last + 1 lines belong to layout 0.
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                gui_FRcolr(dd, ee) = LineInput(FileNum)
            Next
        Next
        FileClose(FileNum)

        ' The back colour file uses the same order and line count as the fore colour file.
        filename = "gui_BkColr.txt" ' load gui back colours
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                gui_BKColr(dd, ee) = LineInput(FileNum)
            Next
        Next
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Fills textfont(1) to textfont(40) from 40 lines; textfont(0) is not set here.
    ''' </summary>
    Sub Load_textfonts()
        filename = "TextFonts.txt" ' load text fonts
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        For dd = 1 To 40
            textfont(dd) = LineInput(FileNum)
        Next
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' X and Y positions come from separate files, each with 10 * (GUI_Last + 1) lines in
    ''' layout-then-element order.
    ''' </summary>
    Sub Load_loc()
        filename = "Gui_Locx.txt" ' load local gui locations
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                gui_locx(dd, ee) = LineInput(FileNum)
            Next
        Next
        FileClose(FileNum)

        filename = "Gui_Locy.txt" ' load local gui locations
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                gui_locy(dd, ee) = LineInput(FileNum)
            Next
        Next
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Widths and heights use the same line order as the position files.
    ''' </summary>
    Sub Load_size()
        filename = "Gui_sizex.txt" ' load local gui X scale 
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                gui_sizex(dd, ee) = LineInput(FileNum)
            Next
        Next
        FileClose(FileNum)

        filename = "Gui_sizey.txt" ' load local gui Y scale
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                gui_sizey(dd, ee) = LineInput(FileNum)
            Next
        Next
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Border settings, one line per element per layout, layouts 0 to 9.
    ''' </summary>
    Sub Load_boarder()
        filename = "gui_boarder.txt" ' load gui borders
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                gui_boarder(dd, ee) = LineInput(FileNum)
            Next
        Next
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Reads 20 colour table entries as three lines each, red, green then blue, so the file needs
    ''' 60 lines.
    ''' </summary>
    Sub Load_colour()
        filename = "colourSw.txt" ' load the colours
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        For dd = 0 To 19
            colred(dd) = LineInput(FileNum)
            colgreen(dd) = LineInput(FileNum)
            colblue(dd) = LineInput(FileNum)
        Next
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Visibility values per element per layout, read in layout-then-element order.
    ''' </summary>
    Sub Load_vis()
        filename = "gui_vis.txt" ' load gui visable's
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                gui_vis(dd, ee) = LineInput(FileNum)
            Next
        Next
        FileClose(FileNum)
    End Sub
    ''' <summary>
    ''' Font names per element per layout, one name per line.
    ''' </summary>
    Sub Load_fontName()
        filename = "gui_FontName.txt" ' load gui font names
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                Gui_Fontname(dd, ee) = LineInput(FileNum)
            Next
        Next
        FileClose(FileNum)
    End Sub
    ''' <summary>
    ''' Font sizes per element per layout, in the same order as the other layout files.
    ''' </summary>
    Sub Load_fontSize()
        filename = "gui_FontSize.txt" ' load gui font sizes
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                gui_Fontsize(dd, ee) = LineInput(FileNum)
            Next
        Next
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Font types per element per layout; BuildG routines later copy one module's type over its
    ''' other elements.
    ''' </summary>
    Sub Load_fontType()
        filename = "gui_FontType.txt" ' load gui font types
        FileNum = FreeFile()
        FileOpen(FileNum, filename, OpenMode.Input)
        For dd = 0 To 9
            For ee = 0 To GUI_Last
                gui_fonttype(dd, ee) = LineInput(FileNum)
            Next
        Next
        FileClose(FileNum)
    End Sub

End Class
