' Builds a twenty-entry RGB palette, gives every control slot of ten layouts default foreground
' and background palette indices, and turns those indices into per-slot red, green and blue
' values, which Set_gui_FrColr and Set_gui_bkcolr then apply. The converters take no parameters
' but read shared form fields: vlay chooses the layout, val1 the control slot and val5 the palette
' or font index, so callers must set these first. DrawGrid and Displaygrid place and show thirty
' LineShape lines sized from layout 0. Set_PnPfPp and the Set_ text methods copy player numbers,
' names, fouls and points into text controls and recolour player rows by on-court status.
Imports System.Media
Imports System.Security
Imports Microsoft
Imports Microsoft.VisualBasic.PowerPacks
Imports System.String
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Default palette indices that SetUpcolours writes into every slot: index 9 gives a foreground
    ''' of (255,255,255) and index 0 gives a background of (0,0,0).
    ''' </summary>
    Dim frcolr, bkcolr As Integer

    ''' <summary>
    ''' Fills palette entries 0 to 19, then resets the foreground and background indices of slots 0
    ''' to GUI_Last in layouts 0 to 9. Only the index arrays change here; the gui_frRed and
    ''' gui_bkRed families keep their old values until Convertall maps the new indices through the
    ''' palette.
    ''' </summary>
    Public Sub SetUpcolours()

        ' Entry 0 is (0,0,0), the default background index set below. A slot's colour is found by
        ' taking its index from gui_FRcolr or gui_BKColr and reading that same position in all
        ' three arrays.
        colred(0) = 0
        colgreen(0) = 0
        colblue(0) = 0
        '205,155,110
        colred(1) = 205
        colgreen(1) = 155
        colblue(1) = 110
        'Red
        colred(2) = 255
        colgreen(2) = 0
        colblue(2) = 0
        'Yellow
        colred(3) = 255
        colgreen(3) = 220
        colblue(3) = 0
        'Yellow
        colred(4) = 255
        colgreen(4) = 255
        colblue(4) = 0
        'Green
        colred(5) = 0
        colgreen(5) = 255
        colblue(5) = 0
        'Blue
        colred(6) = 0
        colgreen(6) = 0
        colblue(6) = 255
        'Purple
        colred(7) = 255
        colgreen(7) = 0
        colblue(7) = 255
        'grey
        colred(8) = 165
        colgreen(8) = 155
        colblue(8) = 135
        'Off white
        colred(9) = 255
        colgreen(9) = 255
        colblue(9) = 255
        'Black
        colred(10) = 25
        colgreen(10) = 25
        colblue(10) = 25
        'Black
        colred(11) = 80
        colgreen(11) = 80
        colblue(11) = 80
        'Pink
        colred(12) = 255
        colgreen(12) = 0
        colblue(12) = 180
        'Pink
        colred(13) = 255
        colgreen(13) = 190
        colblue(13) = 240
        'Yellow
        colred(14) = 255
        colgreen(14) = 255
        colblue(14) = 190
        'green
        colred(15) = 0
        colgreen(15) = 185
        colblue(15) = 0
        'Purple
        colred(16) = 240
        colgreen(16) = 0
        colblue(16) = 250
        'farm7
        colred(17) = 215
        colgreen(17) = 215
        colblue(17) = 215
        'lightblue
        colred(18) = 210
        colgreen(18) = 255
        colblue(18) = 255
        'yellow
        colred(19) = 255
        colgreen(19) = 255
        colblue(19) = 240

        ' Runs only after all twenty entries are written, so it sees the complete palette.
        Save_color()

        frcolr = 9
        bkcolr = 0

        ' The loop ends once dd passes 9, so dd runs from 0 to 9 and covers ten layouts.
        dd = 0
        Do
            xx = 1
            ' GUI_Last is inclusive, so the second dimension of both index arrays must reach it.
            For ee = 0 To GUI_Last
                ' Every slot in every layout gets the same pair of indices, so any per-slot
                ' colouring made earlier is lost at this point.
                gui_FRcolr(dd, ee) = frcolr
                gui_BKColr(dd, ee) = bkcolr
            Next
            dd += 1
        Loop Until dd > 9


        ' Called after all ten layouts have their indices, so it sees the reset values for every
        ' layout.
        Save_frbkcolrs()
    End Sub

    ''' <summary>
    ''' Gives each of three blocks of 26 controls one foreground palette index, in layout vlay only:
    ''' 11 to 36 take PlayerNoColr, 37 to 62 take PlayerFoulsColr and 63 to 88 take
    ''' PlayerPointsColr. Each loop stops once dd passes its upper bound, so the blocks neither
    ''' overlap nor leave gaps.
    ''' </summary>
    Public Sub Set_PnPfPpColr()

        dd = 11
        Do
            gui_FRcolr(vlay, dd) = PlayerNoColr
            dd += 1
        Loop Until dd > 36
        dd = 37
        Do
            gui_FRcolr(vlay, dd) = PlayerFoulsColr
            dd += 1
        Loop Until dd > 62
        dd = 63
        Do
            gui_FRcolr(vlay, dd) = PlayerPointsColr
            dd += 1
        Loop Until dd > 88
        ' Converts all ten layouts, not only vlay. Any RGB value set directly by ConvertFr or
        ' Convertbk in any layout is replaced by the value its stored index gives.
        Convertall()
    End Sub
    ''' <summary>
    ''' Copies font name textfont(val5) into slot val1 of layout vlay. Unlike the colour converters,
    ''' it applies nothing afterwards.
    ''' </summary>
    Public Sub ConvertFont()

        Gui_Fontname(vlay, val1) = textfont(val5)

    End Sub
    ''' <summary>
    ''' Reads palette entry val5 into the foreground components of slot val1 in layout vlay, then
    ''' applies them. For example, val1 = 83 and val5 = 2 give slot 83 the colour (255,0,0).
    ''' gui_FRcolr(vlay, val1) keeps its old index, so a later Convertall recolours the slot from
    ''' that stored index.
    ''' </summary>
    Public Sub ConvertFr()
        gui_frRed(vlay, val1) = colred(val5)
        gui_frGreen(vlay, val1) = colgreen(val5)
        gui_frBlue(vlay, val1) = colblue(val5)
        Set_gui_FrColr()
    End Sub
    ''' <summary>
    ''' Works like ConvertFr, but for the background components, and then calls Set_gui_bkcolr.
    ''' </summary>
    Public Sub Convertbk()
        gui_bkRed(vlay, val1) = colred(val5)
        gui_bkGreen(vlay, val1) = colgreen(val5)
        gui_bkBlue(vlay, val1) = colblue(val5)
        Set_gui_bkcolr()
    End Sub
    ''' <summary>
    ''' Recomputes every slot's RGB from its stored indices in layouts 0 to 9. Each index selects a
    ''' palette position, so an index of 8 yields (165,155,135). Foreground is converted for all
    ''' layouts first, then background, and both are applied only at the end.
    ''' </summary>
    Public Sub Convertall()
        ' Any error, such as an index outside the palette arrays, jumps to done. Slots already
        ' converted keep their new values, later slots keep their old ones, and neither Set_ call
        ' runs.
        On Error GoTo done
        dd = 0
        Do
            For ee = 0 To GUI_Last
                gui_frRed(dd, ee) = colred(gui_FRcolr(dd, ee))
                gui_frGreen(dd, ee) = colgreen(gui_FRcolr(dd, ee))
                gui_frBlue(dd, ee) = colblue(gui_FRcolr(dd, ee))
            Next
            dd += 1
        Loop Until dd > 9
        dd = 0
        Do
            For ee = 0 To GUI_Last
                gui_bkRed(dd, ee) = colred(gui_BKColr(dd, ee))
                gui_bkGreen(dd, ee) = colgreen(gui_BKColr(dd, ee))
                gui_bkBlue(dd, ee) = colblue(gui_BKColr(dd, ee))
            Next
            dd += 1
        Loop Until dd > 9
        ' Reached only when both passes finish without error.
        Set_gui_bkcolr()
        Set_gui_FrColr()
done:
    End Sub
    Public Sub DrawGrid()
        ' The sizes come from slot 0 of layout 0, whatever vlay holds. val1 to val4 are shared
        ' fields, so after this call val1 is the width, val2 the height and val4 the width divided
        ' by 40. Later callers such as ClearBot8 read val2.
        val1 = gui_sizex(0, 0)
        val2 = gui_sizey(0, 0)
        val3 = val1 / 10
        ' Horizontal lines sit at odd multiples of height/20, the middle of each of ten bands of
        ' height/10. With a height of 400, val4 is 20 and the lines fall at y = 20, 60, 100 and so
        ' on up to 380.
        val4 = val2 / 20
        LineShape1.X1 = 0
        LineShape1.Y1 = val4
        LineShape1.X2 = val1
        LineShape1.Y2 = val4

        LineShape2.X1 = 0
        LineShape2.Y1 = val4 * 3
        LineShape2.X2 = val1
        LineShape2.Y2 = val4 * 3

        LineShape3.X1 = 0
        LineShape3.Y1 = val4 * 5
        LineShape3.X2 = val1
        LineShape3.Y2 = val4 * 5

        LineShape4.X1 = 0
        LineShape4.Y1 = val4 * 7
        LineShape4.X2 = val1
        LineShape4.Y2 = val4 * 7

        LineShape5.X1 = 0
        LineShape5.Y1 = val4 * 9
        LineShape5.X2 = val1
        LineShape5.Y2 = val4 * 9

        LineShape6.X1 = 0
        LineShape6.Y1 = val4 * 11
        LineShape6.X2 = val1
        LineShape6.Y2 = val4 * 11

        LineShape7.X1 = 0
        LineShape7.Y1 = val4 * 13
        LineShape7.X2 = val1
        LineShape7.Y2 = val4 * 13

        LineShape8.X1 = 0
        LineShape8.Y1 = val4 * 15
        LineShape8.X2 = val1
        LineShape8.Y2 = val4 * 15

        LineShape9.X1 = 0
        LineShape9.Y1 = val4 * 17
        LineShape9.X2 = val1
        LineShape9.Y2 = val4 * 17

        LineShape10.X1 = 0
        LineShape10.Y1 = val4 * 19
        LineShape10.X2 = val1
        LineShape10.Y2 = val4 * 19

        ' val4 is reused here as width/40 for the twenty vertical lines at odd multiples 1 to 39.
        ' With a width of 800 they fall at x = 20, 60 and so on up to 780, the middle of each
        ' column 40 wide.
        val4 = val1 / 40
        LineShape11.X1 = val4 * 1
        LineShape11.Y1 = 0
        LineShape11.X2 = val4 * 1
        LineShape11.Y2 = val2

        LineShape12.X1 = val4 * 3
        LineShape12.Y1 = 0
        LineShape12.X2 = val4 * 3
        LineShape12.Y2 = val2

        LineShape13.X1 = val4 * 5
        LineShape13.Y1 = 0
        LineShape13.X2 = val4 * 5
        LineShape13.Y2 = val2

        LineShape14.X1 = val4 * 7
        LineShape14.Y1 = 0
        LineShape14.X2 = val4 * 7
        LineShape14.Y2 = val2

        LineShape15.X1 = val4 * 9
        LineShape15.Y1 = 0
        LineShape15.X2 = val4 * 9
        LineShape15.Y2 = val2

        LineShape16.X1 = val4 * 11
        LineShape16.Y1 = 0
        LineShape16.X2 = val4 * 11
        LineShape16.Y2 = val2

        LineShape17.X1 = val4 * 13
        LineShape17.Y1 = 0
        LineShape17.X2 = val4 * 13
        LineShape17.Y2 = val2

        LineShape18.X1 = val4 * 15
        LineShape18.Y1 = 0
        LineShape18.X2 = val4 * 15
        LineShape18.Y2 = val2

        LineShape19.X1 = val4 * 17
        LineShape19.Y1 = 0
        LineShape19.X2 = val4 * 17
        LineShape19.Y2 = val2

        LineShape20.X1 = val4 * 19
        LineShape20.Y1 = 0
        LineShape20.X2 = val4 * 19
        LineShape20.Y2 = val2

        LineShape21.X1 = val4 * 21
        LineShape21.Y1 = 0
        LineShape21.X2 = val4 * 21
        LineShape21.Y2 = val2

        LineShape22.X1 = val4 * 23
        LineShape22.Y1 = 0
        LineShape22.X2 = val4 * 23
        LineShape22.Y2 = val2

        LineShape23.X1 = val4 * 25
        LineShape23.Y1 = 0
        LineShape23.X2 = val4 * 25
        LineShape23.Y2 = val2

        LineShape24.X1 = val4 * 27
        LineShape24.Y1 = 0
        LineShape24.X2 = val4 * 27
        LineShape24.Y2 = val2

        LineShape25.X1 = val4 * 29
        LineShape25.Y1 = 0
        LineShape25.X2 = val4 * 29
        LineShape25.Y2 = val2

        LineShape26.X1 = val4 * 31
        LineShape26.Y1 = 0
        LineShape26.X2 = val4 * 31
        LineShape26.Y2 = val2

        LineShape27.X1 = val4 * 33
        LineShape27.Y1 = 0
        LineShape27.X2 = val4 * 33
        LineShape27.Y2 = val2

        LineShape28.X1 = val4 * 35
        LineShape28.Y1 = 0
        LineShape28.X2 = val4 * 35
        LineShape28.Y2 = val2

        LineShape29.X1 = val4 * 37
        LineShape29.Y1 = 0
        LineShape29.X2 = val4 * 37
        LineShape29.Y2 = val2

        LineShape30.X1 = val4 * 39
        LineShape30.Y1 = 0
        LineShape30.X2 = val4 * 39
        LineShape30.Y2 = val2
    End Sub
    ''' <summary>
    ''' Shows all thirty lines when g_flag(4) is nonzero and hides them when it is zero. Line
    ''' positions are left as DrawGrid last set them.
    ''' </summary>
    Public Sub Displaygrid()

        If g_flag(4) = 0 Then
            LineShape1.Visible = False
        Else
            LineShape1.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape2.Visible = False
        Else
            LineShape2.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape3.Visible = False
        Else
            LineShape3.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape4.Visible = False
        Else
            LineShape4.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape5.Visible = False
        Else
            LineShape5.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape6.Visible = False
        Else
            LineShape6.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape7.Visible = False
        Else
            LineShape7.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape8.Visible = False
        Else
            LineShape8.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape9.Visible = False
        Else
            LineShape9.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape10.Visible = False
        Else
            LineShape10.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape11.Visible = False
        Else
            LineShape11.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape12.Visible = False
        Else
            LineShape12.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape13.Visible = False
        Else
            LineShape13.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape14.Visible = False
        Else
            LineShape14.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape15.Visible = False
        Else
            LineShape15.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape16.Visible = False
        Else
            LineShape16.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape17.Visible = False
        Else
            LineShape17.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape18.Visible = False
        Else
            LineShape18.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape19.Visible = False
        Else
            LineShape19.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape20.Visible = False
        Else
            LineShape20.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape21.Visible = False
        Else
            LineShape21.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape22.Visible = False
        Else
            LineShape22.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape23.Visible = False
        Else
            LineShape23.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape24.Visible = False
        Else
            LineShape24.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape25.Visible = False
        Else
            LineShape25.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape26.Visible = False
        Else
            LineShape26.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape27.Visible = False
        Else
            LineShape27.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape28.Visible = False
        Else
            LineShape28.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape29.Visible = False
        Else
            LineShape29.Visible = True
        End If
        If g_flag(4) = 0 Then
            LineShape30.Visible = False
        Else
            LineShape30.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Recolours the player rows of layout vlay by on-court status and then refreshes the player
    ''' texts. nums marks players already placed, so each search loop in the first branch picks a
    ''' different on-court player.
    ''' </summary>
    Public Sub Set_PnPfPp()
        ' nums has indices 0 to 26, and the loops below use only 1 to 13.
        Dim nums(26) As Boolean
        Flags(vlay, 0) = 1

        If Flags(vlay, 0) = 0 Then
            'Top Left
            dd = 1
            ' Scans players 1 to 13 and fills this row with the first one that is on court and not
            ' yet marked. Exit Do stops at that player; if none qualifies, the row is left
            ' unchanged.
            Do
                If OnCourtA(dd) = "1"c And nums(dd) = False Then
                    gui11.Text = APnumber(dd)
                    gui83.Text = TeamAPlayers(dd)
                    gui35.Text = Afouls(dd)
                    gui59.Text = APoints(dd)
                    val1 = 83
                    val5 = APlayerColr(vlay, 1)
                    ConvertFr()

                    nums(dd) = True
                    Exit Do
                End If
                dd = dd + 1
            Loop Until dd > 13
            dd = 1
            Do
                If OnCourtA(dd) = "1"c And nums(dd) = False Then
                    'Top Left
                    gui12.Text = APnumber(dd)
                    gui84.Text = TeamAPlayers(dd)
                    gui36.Text = Afouls(dd)
                    gui60.Text = APoints(dd)
                    val1 = 84
                    val5 = APlayerColr(vlay, 1)
                    ConvertFr()
                    nums(dd) = True
                    Exit Do
                End If
                dd = dd + 1
            Loop Until dd > 13
            dd = 1
            Do
                If OnCourtA(dd) = "1"c And nums(dd) = False Then
                    'Top Left
                    gui13.Text = APnumber(dd)
                    gui85.Text = TeamAPlayers(dd)
                    gui37.Text = Afouls(dd)
                    gui61.Text = APoints(dd)
                    val1 = 85
                    val5 = APlayerColr(vlay, 1)
                    ConvertFr()

                    nums(dd) = True
                    Exit Do
                End If
                dd = dd + 1
            Loop Until dd > 13
            dd = 1
            Do
                If OnCourtA(dd) = "1"c And nums(dd) = False Then
                    'Top Left
                    gui14.Text = APnumber(dd)
                    gui86.Text = TeamAPlayers(dd)
                    gui38.Text = Afouls(dd)
                    gui62.Text = APoints(dd)
                    val1 = 86
                    val5 = APlayerColr(vlay, 1)
                    ConvertFr()

                    nums(dd) = True
                    Exit Do
                End If
                dd = dd + 1
            Loop Until dd > 13
            dd = 1
            Do
                If OnCourtA(dd) = "1"c And nums(dd) = False Then
                    gui15.Text = APnumber(dd)
                    gui87.Text = TeamAPlayers(dd)
                    gui39.Text = Afouls(dd)
                    gui63.Text = APoints(dd)
                    val1 = 87
                    val5 = APlayerColr(vlay, 1)
                    ConvertFr()
                    nums(dd) = True
                    Exit Do
                End If
                dd = dd + 1
            Loop Until dd > 13


            'Bottom Team
            dd = 1
            Do
                If OnCourtB(dd) = "1"c And nums(dd) = False Then
                    gui23.Text = BPnumber(dd)
                    gui95.Text = TeamBPlayers(dd)
                    gui47.Text = Bfouls(dd)
                    gui71.Text = BPoints(dd)
                    val1 = 95
                    val5 = BPlayerColr(vlay, 1)
                    ConvertFr()
                    nums(dd) = True
                    Exit Do
                End If
                dd = dd + 1
            Loop Until dd > 13
        Else
            'change colours of players on court
            'A11
            If OnCourtA(1) = "1"c Then
                ' Team A players 1 to 13 map to slots 89 to 101 (slot = 88 + player). Column 1 of
                ' APlayerColr marks an on-court player and column 2 any other. For example,
                ' OnCourtA(3) = "1" gives slot 91 the index in APlayerColr(vlay, 1).
                val1 = 89
                val5 = APlayerColr(vlay, 1)
                ' Each ConvertFr call also applies the foreground colours, so the rows change one
                ' slot at a time rather than all at once.
                ConvertFr()
            Else
                val1 = 89
                val5 = APlayerColr(vlay, 2)
                ConvertFr()
            End If
            'A12
            If OnCourtA(2) = "1"c Then
                val1 = 90
                val5 = APlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 90
                val5 = APlayerColr(vlay, 2)
                ConvertFr()
            End If
            'A13
            If OnCourtA(3) = "1"c Then
                val1 = 91
                val5 = APlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 91
                val5 = APlayerColr(vlay, 2)
                ConvertFr()
            End If
            'A14
            If OnCourtA(4) = "1"c Then
                val1 = 92
                val5 = APlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 92
                val5 = APlayerColr(vlay, 2)
                ConvertFr()
            End If
            'A15
            If OnCourtA(5) = "1"c Then
                val1 = 93
                val5 = APlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 93
                val5 = APlayerColr(vlay, 2)
                ConvertFr()
            End If
            'A21
            If OnCourtA(6) = "1"c Then
                val1 = 94
                val5 = APlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 94
                val5 = APlayerColr(vlay, 2)
                ConvertFr()
            End If

            'A22
            If OnCourtA(7) = "1"c Then
                val1 = 95
                val5 = APlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 95
                val5 = APlayerColr(vlay, 2)
                ConvertFr()
            End If

            'A23
            If OnCourtA(8) = "1"c Then
                val1 = 96
                val5 = APlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 96
                val5 = APlayerColr(vlay, 2)
                ConvertFr()
            End If

            'A24
            If OnCourtA(9) = "1"c Then
                val1 = 97
                val5 = APlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 97
                val5 = APlayerColr(vlay, 2)
                ConvertFr()
            End If

            'A25
            If OnCourtA(10) = "1"c Then
                val1 = 98
                val5 = APlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 98
                val5 = APlayerColr(vlay, 2)
                ConvertFr()
            End If
            'AB11
            If OnCourtA(11) = "1"c Then
                val1 = 99
                val5 = APlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 99
                val5 = APlayerColr(vlay, 2)
                ConvertFr()
            End If

            'AB12
            If OnCourtA(12) = "1"c Then
                val1 = 100
                val5 = APlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 100
                val5 = APlayerColr(vlay, 2)
                ConvertFr()
            End If
            'AB13
            If OnCourtA(13) = "1"c Then
                val1 = 101
                val5 = APlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 101
                val5 = APlayerColr(vlay, 2)
                ConvertFr()
            End If

            'B11
            If OnCourtB(1) = "1"c Then
                ' Team B players 1 to 13 map to slots 102 to 114 (slot = 101 + player), choosing
                ' between BPlayerColr columns 1 and 2 the same way.
                val1 = 102
                val5 = BPlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 102
                val5 = BPlayerColr(vlay, 2)
                ConvertFr()
            End If

            'B12
            If OnCourtB(2) = "1"c Then
                val1 = 103
                val5 = BPlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 103
                val5 = BPlayerColr(vlay, 2)
                ConvertFr()
            End If
            'B13
            If OnCourtB(3) = "1"c Then
                val1 = 104
                val5 = BPlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 104
                val5 = BPlayerColr(vlay, 2)
                ConvertFr()
            End If

            'B21
            If OnCourtB(4) = "1"c Then
                val1 = 105
                val5 = BPlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 105
                val5 = BPlayerColr(vlay, 2)
                ConvertFr()
            End If
            'B22
            If OnCourtB(5) = "1"c Then
                val1 = 106
                val5 = BPlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 106
                val5 = BPlayerColr(vlay, 2)
                ConvertFr()
            End If
            'B23
            If OnCourtB(6) = "1"c Then
                val1 = 107
                val5 = BPlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 107
                val5 = BPlayerColr(vlay, 2)
                ConvertFr()
            End If
            'B24
            If OnCourtB(7) = "1"c Then
                val1 = 108
                val5 = BPlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 108
                val5 = BPlayerColr(vlay, 2)
                ConvertFr()
            End If
            'B25
            If OnCourtB(8) = "1"c Then
                val1 = 109
                val5 = BPlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 109
                val5 = BPlayerColr(vlay, 2)
                ConvertFr()
            End If
            'BB11
            If OnCourtB(9) = "1"c Then
                val1 = 110
                val5 = BPlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 110
                val5 = BPlayerColr(vlay, 2)
                ConvertFr()
            End If
            'BB12
            If OnCourtB(10) = "1"c Then
                val1 = 111
                val5 = BPlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 111
                val5 = BPlayerColr(vlay, 2)
                ConvertFr()
            End If
            'BB13
            If OnCourtB(11) = "1"c Then
                val1 = 112
                val5 = BPlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 112
                val5 = BPlayerColr(vlay, 2)
                ConvertFr()
            End If
            'BB21
            If OnCourtB(12) = "1"c Then
                val1 = 113
                val5 = BPlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 113
                val5 = BPlayerColr(vlay, 2)
                ConvertFr()
            End If
            'BB22
            If OnCourtB(13) = "1"c Then
                val1 = 114
                val5 = BPlayerColr(vlay, 1)
                ConvertFr()
            Else
                val1 = 114
                val5 = BPlayerColr(vlay, 2)
                ConvertFr()
            End If

            ' The texts are refreshed only after all twenty-six slots have been recoloured, and
            ' Set_gui_FrColr runs once more after them.
            Set_AplayerNo()
            Set_APlayers()

            Set_APoints()
            Set_BPlayerNo()
            Set_Bplayers()

            Set_Bpoints()
            'SET COLOURS
            Set_gui_FrColr()

        End If
    End Sub
    ''' <summary>
    ''' Shows or hides eight consecutive controls from each of eight start indices in layout vlay:
    ''' 16 to 23, 94 to 101, 42 to 49, 68 to 75, 29 to 36, 107 to 114, 55 to 62 and 81 to 88. A
    ''' nonzero val2 shows them and zero hides them. The caller must set val2, since DrawGrid leaves
    ''' it holding the layout height. Only the gui_vis entries change here.
    ''' </summary>
    Public Sub ClearBot8()
        ' aa offsets each of the eight start indices. aa = 0 touches slots 16, 94, 42, 68, 29,
        ' 107, 55 and 81, and aa = 7 touches slots 23, 101, 49, 75, 36, 114, 62 and 88.
        For aa = 0 To 7
            'gui16 17 18 19 20 21 22 23
            '     gui94 95 96 97 98 99 100 101
            '  gui42 43 44 45 46 47 48 49
            gui_vis(vlay, 16 + aa) = If(val2 <> 0, True, False)
            gui_vis(vlay, 94 + aa) = If(val2 <> 0, True, False)
            gui_vis(vlay, 42 + aa) = If(val2 <> 0, True, False)
            gui_vis(vlay, 68 + aa) = If(val2 <> 0, True, False)
            'gui29-30-31-32-33-34-35-36 gui107-108-109-110-111-112-113-114

            'gui55  56  57  58  59  60  61  62
            gui_vis(vlay, 29 + aa) = If(val2 <> 0, True, False)
            gui_vis(vlay, 107 + aa) = If(val2 <> 0, True, False)
            gui_vis(vlay, 55 + aa) = If(val2 <> 0, True, False)
            gui_vis(vlay, 81 + aa) = If(val2 <> 0, True, False)
        Next
    End Sub
    ''' <summary>
    ''' Team A fouls for players 1 to 10 go to gui37 to gui46, and team B fouls go to gui50 to
    ''' gui59, without checks. Players 11 to 13 are shown only when their number string compares
    ''' greater than "0".
    ''' </summary>
    Public Sub Set_Fouls()

        gui37.Text = Afouls(1)
        gui38.Text = Afouls(2)
        gui39.Text = Afouls(3)
        gui40.Text = Afouls(4)
        gui41.Text = Afouls(5)
        gui42.Text = Afouls(6)
        gui43.Text = Afouls(7)
        gui44.Text = Afouls(8)
        gui45.Text = Afouls(9)
        gui46.Text = Afouls(10)
        ' This is a string comparison. An empty number is not greater than "0", so the box is
        ' blanked, while "7" is greater, so the fouls are shown.
        If APnumber(11) > "0" Then gui47.Text = Afouls(11) Else gui47.Text = ""
        If APnumber(12) > "0" Then gui48.Text = Afouls(12) Else gui48.Text = ""
        If APnumber(13) > "0" Then gui49.Text = Afouls(13) Else gui49.Text = ""

        gui50.Text = Bfouls(1)
        gui51.Text = Bfouls(2)
        gui52.Text = Bfouls(3)
        gui53.Text = Bfouls(4)
        gui54.Text = Bfouls(5)
        gui55.Text = Bfouls(6)
        gui56.Text = Bfouls(7)
        gui57.Text = Bfouls(8)
        gui58.Text = Bfouls(9)
        gui59.Text = Bfouls(10)
        ' Team B applies the same test to BPnumber for gui60 to gui62.
        If BPnumber(11) > "0" Then gui60.Text = Bfouls(11) Else gui60.Text = ""
        If BPnumber(12) > "0" Then gui61.Text = Bfouls(12) Else gui61.Text = ""
        If BPnumber(13) > "0" Then gui62.Text = Bfouls(13) Else gui62.Text = ""
    End Sub
    ''' <summary>
    ''' Team B numbers for players 1 to 10 go to gui24 to gui33 unconditionally. Players 11 to 13
    ''' fill gui34 to gui36 only when their number string is greater than "0"; otherwise the box is
    ''' set to an empty string rather than keeping its previous text.
    ''' </summary>
    Public Sub Set_BPlayerNo()
        gui24.Text = BPnumber(1)
        gui25.Text = BPnumber(2)
        gui26.Text = BPnumber(3)
        gui27.Text = BPnumber(4)
        gui28.Text = BPnumber(5)
        gui29.Text = BPnumber(6)
        gui30.Text = BPnumber(7)
        gui31.Text = BPnumber(8)
        gui32.Text = BPnumber(9)
        gui33.Text = BPnumber(10)

        ' As in Set_Fouls, an empty BPnumber(11) fails the string test and blanks gui34.
        If BPnumber(11) > "0" Then gui34.Text = BPnumber(11) Else gui34.Text = ""

        If BPnumber(12) > "0" Then gui35.Text = BPnumber(12) Else gui35.Text = ""

        If BPnumber(13) > "0" Then gui36.Text = BPnumber(13) Else gui36.Text = ""
    End Sub
End Class
