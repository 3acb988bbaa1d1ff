' Applies per-layout background colours to the form and its numbered controls, and runs the timer
' that drives the form's timed behaviour. Every colour array and flag is indexed by vlay, the
' current layout, so the boot step that sets vlay and calls Set_layout has to happen before later
' lookups reflect the chosen layout. Each Timer1 tick advances a one-time boot delay, the two
' border flashes and the autosave countdown. Every second tick it also refreshes both sides' foul
' displays through ConvertFr and Set_Fouls. Two click handlers end the application, and Dispose
' releases the designer's component list.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TTicks counts every tick and is compared with the boot delay. Dticks climbs to 2 and then
    ''' resets to 0, which gates the foul refresh to every second tick.
    ''' </summary>
    Dim TTicks, Dticks As Integer
    ''' <summary>
    ''' Each flag records whether its border (gui144 or gui147) is currently painted in the flash
    ''' colour. False means the next tick paints the flash colour.
    ''' </summary>
    Dim eogbb, eosbb As Boolean
    ''' <summary>
    ''' These count the ticks in the current flash run for each border. Each is reset to 0 when its
    ''' run ends, so the next run gets the full length again.
    ''' </summary>
    Dim eogcnt, eoscnt As Integer

    ''' <summary>
    ''' Reads the colour slots for the current vlay and assigns them. Call it after vlay changes so
    ''' the background colours match the new layout. Color.FromArgb throws ArgumentException if any
    ''' red, green or blue value is outside 0 to 255.
    ''' </summary>
    Public Sub Set_gui_bkcolr()
        ' Slot 0 of each colour array belongs to the form itself rather than to a numbered
        ' control.
        Me.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 0), gui_bkGreen(vlay, 0), gui_bkBlue(vlay, 0))
        ' Control guiN takes slot N of the red, green and blue arrays for the current layout, so
        ' the arrays need at least 132 slots per layout.
        gui1.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 1), gui_bkGreen(vlay, 1), gui_bkBlue(vlay, 1))
        gui2.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 2), gui_bkGreen(vlay, 2), gui_bkBlue(vlay, 2))
        gui3.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 3), gui_bkGreen(vlay, 3), gui_bkBlue(vlay, 3))
        gui4.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 4), gui_bkGreen(vlay, 4), gui_bkBlue(vlay, 4))
        gui5.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 5), gui_bkGreen(vlay, 5), gui_bkBlue(vlay, 5))
        gui6.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 6), gui_bkGreen(vlay, 6), gui_bkBlue(vlay, 6))
        gui7.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 7), gui_bkGreen(vlay, 7), gui_bkBlue(vlay, 7))
        gui8.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 8), gui_bkGreen(vlay, 8), gui_bkBlue(vlay, 8))
        gui9.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 9), gui_bkGreen(vlay, 9), gui_bkBlue(vlay, 9))
        gui10.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 10), gui_bkGreen(vlay, 10), gui_bkBlue(vlay, 10))
        gui11.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 11), gui_bkGreen(vlay, 11), gui_bkBlue(vlay, 11))
        gui12.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 12), gui_bkGreen(vlay, 12), gui_bkBlue(vlay, 12))
        gui13.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 13), gui_bkGreen(vlay, 13), gui_bkBlue(vlay, 13))
        gui14.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 14), gui_bkGreen(vlay, 14), gui_bkBlue(vlay, 14))
        gui15.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 15), gui_bkGreen(vlay, 15), gui_bkBlue(vlay, 15))
        gui16.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 16), gui_bkGreen(vlay, 16), gui_bkBlue(vlay, 16))
        gui17.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 17), gui_bkGreen(vlay, 17), gui_bkBlue(vlay, 17))
        gui18.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 18), gui_bkGreen(vlay, 18), gui_bkBlue(vlay, 18))
        gui19.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 19), gui_bkGreen(vlay, 19), gui_bkBlue(vlay, 19))
        gui20.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 20), gui_bkGreen(vlay, 20), gui_bkBlue(vlay, 20))
        gui21.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 21), gui_bkGreen(vlay, 21), gui_bkBlue(vlay, 21))
        gui22.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 22), gui_bkGreen(vlay, 22), gui_bkBlue(vlay, 22))
        gui23.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 23), gui_bkGreen(vlay, 23), gui_bkBlue(vlay, 23))
        gui24.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 24), gui_bkGreen(vlay, 24), gui_bkBlue(vlay, 24))
        gui25.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 25), gui_bkGreen(vlay, 25), gui_bkBlue(vlay, 25))
        gui26.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 26), gui_bkGreen(vlay, 26), gui_bkBlue(vlay, 26))
        gui27.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 27), gui_bkGreen(vlay, 27), gui_bkBlue(vlay, 27))
        gui28.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 28), gui_bkGreen(vlay, 28), gui_bkBlue(vlay, 28))
        gui29.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 29), gui_bkGreen(vlay, 29), gui_bkBlue(vlay, 29))
        gui30.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 30), gui_bkGreen(vlay, 30), gui_bkBlue(vlay, 30))
        gui31.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 31), gui_bkGreen(vlay, 31), gui_bkBlue(vlay, 31))
        gui32.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 32), gui_bkGreen(vlay, 32), gui_bkBlue(vlay, 32))
        gui33.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 33), gui_bkGreen(vlay, 33), gui_bkBlue(vlay, 33))
        gui34.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 34), gui_bkGreen(vlay, 34), gui_bkBlue(vlay, 34))
        gui35.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 35), gui_bkGreen(vlay, 35), gui_bkBlue(vlay, 35))
        gui36.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 36), gui_bkGreen(vlay, 36), gui_bkBlue(vlay, 36))
        gui37.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 37), gui_bkGreen(vlay, 37), gui_bkBlue(vlay, 37))
        gui38.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 38), gui_bkGreen(vlay, 38), gui_bkBlue(vlay, 38))
        gui39.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 39), gui_bkGreen(vlay, 39), gui_bkBlue(vlay, 39))
        gui40.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 40), gui_bkGreen(vlay, 40), gui_bkBlue(vlay, 40))
        gui41.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 41), gui_bkGreen(vlay, 41), gui_bkBlue(vlay, 41))
        gui42.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 42), gui_bkGreen(vlay, 42), gui_bkBlue(vlay, 42))
        gui43.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 43), gui_bkGreen(vlay, 43), gui_bkBlue(vlay, 43))
        gui44.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 44), gui_bkGreen(vlay, 44), gui_bkBlue(vlay, 44))
        gui45.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 45), gui_bkGreen(vlay, 45), gui_bkBlue(vlay, 45))
        gui46.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 46), gui_bkGreen(vlay, 46), gui_bkBlue(vlay, 46))
        gui47.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 47), gui_bkGreen(vlay, 47), gui_bkBlue(vlay, 47))
        gui48.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 48), gui_bkGreen(vlay, 48), gui_bkBlue(vlay, 48))
        gui49.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 49), gui_bkGreen(vlay, 49), gui_bkBlue(vlay, 49))
        gui50.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 50), gui_bkGreen(vlay, 50), gui_bkBlue(vlay, 50))
        gui51.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 51), gui_bkGreen(vlay, 51), gui_bkBlue(vlay, 51))
        gui52.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 52), gui_bkGreen(vlay, 52), gui_bkBlue(vlay, 52))
        gui53.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 53), gui_bkGreen(vlay, 53), gui_bkBlue(vlay, 53))
        gui54.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 54), gui_bkGreen(vlay, 54), gui_bkBlue(vlay, 54))
        gui55.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 55), gui_bkGreen(vlay, 55), gui_bkBlue(vlay, 55))
        gui56.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 56), gui_bkGreen(vlay, 56), gui_bkBlue(vlay, 56))
        gui57.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 57), gui_bkGreen(vlay, 57), gui_bkBlue(vlay, 57))
        gui58.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 58), gui_bkGreen(vlay, 58), gui_bkBlue(vlay, 58))
        gui59.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 59), gui_bkGreen(vlay, 59), gui_bkBlue(vlay, 59))
        gui60.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 60), gui_bkGreen(vlay, 60), gui_bkBlue(vlay, 60))
        gui61.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 61), gui_bkGreen(vlay, 61), gui_bkBlue(vlay, 61))
        gui62.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 62), gui_bkGreen(vlay, 62), gui_bkBlue(vlay, 62))
        gui63.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 63), gui_bkGreen(vlay, 63), gui_bkBlue(vlay, 63))
        gui64.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 64), gui_bkGreen(vlay, 64), gui_bkBlue(vlay, 64))
        gui65.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 65), gui_bkGreen(vlay, 65), gui_bkBlue(vlay, 65))
        gui66.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 66), gui_bkGreen(vlay, 66), gui_bkBlue(vlay, 66))
        gui67.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 67), gui_bkGreen(vlay, 67), gui_bkBlue(vlay, 67))
        gui68.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 68), gui_bkGreen(vlay, 68), gui_bkBlue(vlay, 68))
        gui69.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 69), gui_bkGreen(vlay, 69), gui_bkBlue(vlay, 69))
        gui70.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 70), gui_bkGreen(vlay, 70), gui_bkBlue(vlay, 70))
        gui71.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 71), gui_bkGreen(vlay, 71), gui_bkBlue(vlay, 71))
        gui72.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 72), gui_bkGreen(vlay, 72), gui_bkBlue(vlay, 72))
        gui73.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 73), gui_bkGreen(vlay, 73), gui_bkBlue(vlay, 73))
        gui74.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 74), gui_bkGreen(vlay, 74), gui_bkBlue(vlay, 74))
        gui75.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 75), gui_bkGreen(vlay, 75), gui_bkBlue(vlay, 75))
        gui76.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 76), gui_bkGreen(vlay, 76), gui_bkBlue(vlay, 76))
        gui77.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 77), gui_bkGreen(vlay, 77), gui_bkBlue(vlay, 77))
        gui78.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 78), gui_bkGreen(vlay, 78), gui_bkBlue(vlay, 78))
        gui79.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 79), gui_bkGreen(vlay, 79), gui_bkBlue(vlay, 79))
        gui80.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 80), gui_bkGreen(vlay, 80), gui_bkBlue(vlay, 80))
        gui81.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 81), gui_bkGreen(vlay, 81), gui_bkBlue(vlay, 81))
        gui82.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 82), gui_bkGreen(vlay, 82), gui_bkBlue(vlay, 82))
        gui83.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 83), gui_bkGreen(vlay, 83), gui_bkBlue(vlay, 83))
        gui84.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 84), gui_bkGreen(vlay, 84), gui_bkBlue(vlay, 84))
        gui85.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 85), gui_bkGreen(vlay, 85), gui_bkBlue(vlay, 85))
        gui86.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 86), gui_bkGreen(vlay, 86), gui_bkBlue(vlay, 86))
        gui87.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 87), gui_bkGreen(vlay, 87), gui_bkBlue(vlay, 87))
        gui88.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 88), gui_bkGreen(vlay, 88), gui_bkBlue(vlay, 88))
        gui89.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 89), gui_bkGreen(vlay, 89), gui_bkBlue(vlay, 89))
        gui90.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 90), gui_bkGreen(vlay, 90), gui_bkBlue(vlay, 90))
        gui91.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 91), gui_bkGreen(vlay, 91), gui_bkBlue(vlay, 91))
        gui92.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 92), gui_bkGreen(vlay, 92), gui_bkBlue(vlay, 92))
        gui93.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 93), gui_bkGreen(vlay, 93), gui_bkBlue(vlay, 93))
        gui94.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 94), gui_bkGreen(vlay, 94), gui_bkBlue(vlay, 94))
        gui95.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 95), gui_bkGreen(vlay, 95), gui_bkBlue(vlay, 95))
        gui96.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 96), gui_bkGreen(vlay, 96), gui_bkBlue(vlay, 96))
        gui97.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 97), gui_bkGreen(vlay, 97), gui_bkBlue(vlay, 97))
        gui98.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 98), gui_bkGreen(vlay, 98), gui_bkBlue(vlay, 98))
        gui99.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 99), gui_bkGreen(vlay, 99), gui_bkBlue(vlay, 99))
        gui100.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 100), gui_bkGreen(vlay, 100), gui_bkBlue(vlay, 100))
        gui101.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 101), gui_bkGreen(vlay, 101), gui_bkBlue(vlay, 101))
        gui102.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 102), gui_bkGreen(vlay, 102), gui_bkBlue(vlay, 102))
        gui103.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 103), gui_bkGreen(vlay, 103), gui_bkBlue(vlay, 103))
        gui104.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 104), gui_bkGreen(vlay, 104), gui_bkBlue(vlay, 104))
        gui105.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 105), gui_bkGreen(vlay, 105), gui_bkBlue(vlay, 105))
        gui106.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 106), gui_bkGreen(vlay, 106), gui_bkBlue(vlay, 106))
        gui107.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 107), gui_bkGreen(vlay, 107), gui_bkBlue(vlay, 107))
        gui108.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 108), gui_bkGreen(vlay, 108), gui_bkBlue(vlay, 108))
        gui109.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 109), gui_bkGreen(vlay, 109), gui_bkBlue(vlay, 109))
        gui110.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 110), gui_bkGreen(vlay, 110), gui_bkBlue(vlay, 110))
        gui111.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 111), gui_bkGreen(vlay, 111), gui_bkBlue(vlay, 111))
        gui112.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 112), gui_bkGreen(vlay, 112), gui_bkBlue(vlay, 112))
        gui113.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 113), gui_bkGreen(vlay, 113), gui_bkBlue(vlay, 113))
        gui114.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 114), gui_bkGreen(vlay, 114), gui_bkBlue(vlay, 114))
        gui115.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 115), gui_bkGreen(vlay, 115), gui_bkBlue(vlay, 115))
        gui116.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 116), gui_bkGreen(vlay, 116), gui_bkBlue(vlay, 116))
        gui117.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 117), gui_bkGreen(vlay, 117), gui_bkBlue(vlay, 117))
        gui118.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 118), gui_bkGreen(vlay, 118), gui_bkBlue(vlay, 118))
        gui119.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 119), gui_bkGreen(vlay, 119), gui_bkBlue(vlay, 119))
        gui120.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 120), gui_bkGreen(vlay, 120), gui_bkBlue(vlay, 120))
        gui121.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 121), gui_bkGreen(vlay, 121), gui_bkBlue(vlay, 121))
        gui122.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 122), gui_bkGreen(vlay, 122), gui_bkBlue(vlay, 122))
        gui123.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 123), gui_bkGreen(vlay, 123), gui_bkBlue(vlay, 123))
        gui124.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 124), gui_bkGreen(vlay, 124), gui_bkBlue(vlay, 124))
        gui125.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 125), gui_bkGreen(vlay, 125), gui_bkBlue(vlay, 125))
        gui126.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 126), gui_bkGreen(vlay, 126), gui_bkBlue(vlay, 126))
        gui127.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 127), gui_bkGreen(vlay, 127), gui_bkBlue(vlay, 127))
        gui128.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 128), gui_bkGreen(vlay, 128), gui_bkBlue(vlay, 128))
        gui129.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 129), gui_bkGreen(vlay, 129), gui_bkBlue(vlay, 129))
        gui130.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 130), gui_bkGreen(vlay, 130), gui_bkBlue(vlay, 130))
        ' Slot 131 is the last one set here. Controls with higher numbers, such as gui144 and
        ' gui147, get no background colour from this method.
        gui131.BackColor = System.Drawing.Color.FromArgb(gui_bkRed(vlay, 131), gui_bkGreen(vlay, 131), gui_bkBlue(vlay, 131))

    End Sub

    ''' <summary>
    ''' Runs on each Timer1 interval. The work is done in a fixed order: boot check, foul refresh,
    ''' the two border flashes, then autosave. One tick can do several of these.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Dim cntr As Integer
        ' Both counters start at 0. TTicks is never reset in this method, so it keeps climbing for
        ' as long as the timer runs.
        TTicks += 1
        Dticks += 1
        ' check boot flag
        If g_flag(3) > 0 And bootFlag = False Then
            ' The boot delay is g_flag(5) times 4 ticks. For example, with g_flag(5) = 3 the
            ' threshold is 12, so the layout switch happens on the 13th tick.
            If TTicks > g_flag(5) * 4 Then
                vlay = g_flag(20)
                ' vlay must be set before Set_layout runs, because Set_layout works from the
                ' current vlay.
                Call Set_layout()
                ' Setting bootFlag makes the outer condition false from then on, so this layout
                ' switch runs at most once.
                bootFlag = True
            End If
        End If
        ' Dticks goes 1 on the first tick (skip), then 2 on the second (run and reset to 0). The
        ' foul block therefore runs on ticks 2, 4, 6 and so on.
        If Dticks > 1 Then
            Dticks = 0
            'autofouls
            If Flags(vlay, 0) = 1 Then
                ' Players are numbered 1 to 13 on each side, so the foul arrays need at least 14
                ' slots.
                For cntr = 1 To 13
                    ' When a player's count reaches 5, the displayed text toggles for 12 passes,
                    ' which is 24 ticks. Starting from a non-blank value such as "4", odd passes
                    ' blank it and even passes show "5", so the twelfth pass leaves "5" showing.
                    ' After that the text stays put until the input drops below 5.
                    If AFoulsIn(cntr) = 5 And AFoulsF(cntr) < 6 * 2 Then
                        If Afouls(cntr) = " " Then
                            Afouls(cntr) = "5"
                        Else
                            Afouls(cntr) = " "
                        End If
                        AFoulsF(cntr) += 1
                        ' val1 and val5 are shared fields that ConvertFr reads, so both must be
                        ' assigned before each call. Side A uses val1 from 37 (player 1) to 49
                        ' (player 13).
                        val1 = cntr + 36
                        val5 = 7
                        ConvertFr()
                    End If
                    ' A count below 5 copies straight to the display on every pass. It also zeroes
                    ' the toggle counter, so a later return to 5 flashes again for the full 12
                    ' passes. A count above 5 matches neither branch and leaves the display
                    ' unchanged.
                    If AFoulsIn(cntr) < 5 Then
                        Afouls(cntr) = AFoulsIn(cntr)
                        AFoulsF(cntr) = 0
                        val1 = cntr + 36
                        val5 = PlayerFoulsColr
                        ConvertFr()
                    End If
                Next

                ' Side B follows the same rules as side A, with val1 running from 50 (player 1) to
                ' 62 (player 13).
                For cntr = 1 To 13
                    If BfoulsIn(cntr) = 5 And BfoulsF(cntr) < 6 * 2 Then
                        If Bfouls(cntr) = " " Then
                            Bfouls(cntr) = "5"
                        Else
                            Bfouls(cntr) = " "
                        End If
                        BfoulsF(cntr) += 1
                        val1 = cntr + 49
                        val5 = 7
                        ConvertFr()
                    End If
                    If BfoulsIn(cntr) < 5 Then
                        Bfouls(cntr) = BfoulsIn(cntr)
                        BfoulsF(cntr) = 0
                        val1 = cntr + 49
                        val5 = PlayerFoulsColr
                        ConvertFr()
                    End If
                Next
                ' Runs once per pass, after all 26 players have been updated.
                Call Set_Fouls()
            End If


        End If
        ' EOG timer code for flashing special outcomes
        If Flags(vlay, 7) > 0 And EOGT = True Then
            ' This flash flips on every tick, not every second tick. If Flags(vlay, 7) drops to 0
            ' while EOGT is still True, the flashing pauses with eogcnt and eogbb kept, and
            ' resumes where it left off.
            If eogbb = False Then
                gui144.BorderColor = System.Drawing.Color.FromArgb(255, 0, 0)
                eogbb = True
            Else
                ' The "off" colour is the layout's own frame colour for slot 144, read through
                ' vlay, so it follows any layout change made during a flash.
                gui144.BorderColor = System.Drawing.Color.FromArgb(gui_frRed(vlay, 144), gui_frGreen(vlay, 144), gui_frBlue(vlay, 144))
                eogbb = False
            End If
            eogcnt += 1
            ' Ends after 22 ticks. That is an even count, so the last tick puts back the layout's
            ' frame colour, and the next flash starts on red again.
            If eogcnt > 21 Then
                eogcnt = 0
                eogbb = False
                EOGT = False
            End If
        End If


        ' Works like the flash above, but on gui147 with yellow as the flash colour. It is gated
        ' by Flags(vlay, 8) and EOST, and has its own counter and state flag, so both flashes can
        ' run at the same time.
        If Flags(vlay, 8) > 0 And EOST = True Then
            If eosbb = False Then
                gui147.BorderColor = System.Drawing.Color.FromArgb(255, 255, 0)
                eosbb = True
            Else
                gui147.BorderColor = System.Drawing.Color.FromArgb(gui_frRed(vlay, 147), gui_frGreen(vlay, 147), gui_frBlue(vlay, 147))
                eosbb = False
            End If
            eoscnt += 1
            ' The same 22-tick limit applies. Because that count is even, the last tick restores
            ' gui147's layout frame colour and the next run starts on yellow.
            If eoscnt > 21 Then
                eoscnt = 0
                eosbb = False
                EOST = False
            End If


        End If

        ' autosave counts down by one per tick, but only while g_flag(7) is 0. A nonzero g_flag(7)
        ' holds the countdown where it is.
        If autosave > 0 And g_flag(7) = 0 Then
            autosave -= 1
            ' The save happens once, on the tick the counter reaches 0. For example, a value of 5
            ' saves on the fifth counting tick. Writing a new value into autosave before then
            ' restarts the wait.
            If autosave = 0 Then
                Call Save_layout()

            End If
        End If
    End Sub

    ''' <summary>
    ''' The End statement halts the application at once. The form's closing events are not raised,
    ''' and a pending autosave countdown never reaches Save_layout.
    ''' </summary>
    Private Sub Gui153_Click(sender As Object, e As EventArgs) Handles gui153.Click
        End
    End Sub

    ''' <summary>
    ''' Ends the application exactly as the gui153 handler does.
    ''' </summary>
    Private Sub Gui154_Click(sender As Object, e As EventArgs) Handles gui154.Click
        End
    End Sub

    Public Sub RunApp2()


    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is released only when disposing is True, meaning the call came through
        ' Dispose rather than finalization.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in the Finally block, the base Dispose still runs even if releasing the
            ' component list throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
