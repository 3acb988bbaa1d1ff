' Sets the colours of up to 150 numbered form elements from three parallel tables of red, green
' and blue values. Set_gui_FrColr reads one row of each table, chosen by vlay, and uses column n
' for element n. It combines the three entries into an opaque Color. Elements 1 to 131 receive
' that colour as ForeColor, 132 to 141 as FillColor and 142 to 150 as BorderColor. Callers must
' fill the tables and set vlay before calling, and must call again after either changes, because
' each element keeps the Color value it was given.
Option Strict Off
Option Explicit On


Imports VB = Microsoft.VisualBasic
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' There is no loop because each element is a separately named member, so the digits in each
    ''' name must be paired by hand with the same column index. Column 0 is never read, and every
    ''' column from 1 to 150 is read, so the tables' second dimension needs an upper bound of at
    ''' least 150. A smaller bound raises IndexOutOfRangeException at the first line past it. If
    ''' vlay lies outside the first dimension, the gui1 line throws before any element has changed.
    ''' </summary>
    Sub Set_gui_FrColr()
        'sets colours for of GUI foreground colors
        gui1.ForeColor = Color.FromArgb(gui_frRed(vlay, 1), gui_frGreen(vlay, 1), gui_frBlue(vlay, 1))
        ' Every line reads the same row vlay, so each row of the three tables is a complete
        ' 150-colour scheme. Changing vlay and calling again swaps all of them in one pass, for
        ' example from row 1 to row 2.
        gui2.ForeColor = Color.FromArgb(gui_frRed(vlay, 2), gui_frGreen(vlay, 2), gui_frBlue(vlay, 2))
        ' Worked example: if row vlay holds red 255, green 128 and blue 0 in column 3, gui3 gets
        ' Color.FromArgb(255, 128, 0). The three-argument overload fixes alpha at 255, so no table
        ' value can make an element translucent.
        gui3.ForeColor = Color.FromArgb(gui_frRed(vlay, 3), gui_frGreen(vlay, 3), gui_frBlue(vlay, 3))
        gui4.ForeColor = Color.FromArgb(gui_frRed(vlay, 4), gui_frGreen(vlay, 4), gui_frBlue(vlay, 4))
        gui5.ForeColor = Color.FromArgb(gui_frRed(vlay, 5), gui_frGreen(vlay, 5), gui_frBlue(vlay, 5))
        gui6.ForeColor = Color.FromArgb(gui_frRed(vlay, 6), gui_frGreen(vlay, 6), gui_frBlue(vlay, 6))
        gui7.ForeColor = Color.FromArgb(gui_frRed(vlay, 7), gui_frGreen(vlay, 7), gui_frBlue(vlay, 7))
        gui8.ForeColor = Color.FromArgb(gui_frRed(vlay, 8), gui_frGreen(vlay, 8), gui_frBlue(vlay, 8))
        ' Because Option Strict is Off, table entries reach FromArgb's Integer parameters through
        ' implicit narrowing conversion rather than needing an explicit cast. This holds whatever
        ' numeric type the tables hold.
        gui9.ForeColor = Color.FromArgb(gui_frRed(vlay, 9), gui_frGreen(vlay, 9), gui_frBlue(vlay, 9))
        gui10.ForeColor = Color.FromArgb(gui_frRed(vlay, 10), gui_frGreen(vlay, 10), gui_frBlue(vlay, 10))
        gui11.ForeColor = Color.FromArgb(gui_frRed(vlay, 11), gui_frGreen(vlay, 11), gui_frBlue(vlay, 11))
        gui12.ForeColor = Color.FromArgb(gui_frRed(vlay, 12), gui_frGreen(vlay, 12), gui_frBlue(vlay, 12))
        gui13.ForeColor = Color.FromArgb(gui_frRed(vlay, 13), gui_frGreen(vlay, 13), gui_frBlue(vlay, 13))
        gui14.ForeColor = Color.FromArgb(gui_frRed(vlay, 14), gui_frGreen(vlay, 14), gui_frBlue(vlay, 14))
        gui15.ForeColor = Color.FromArgb(gui_frRed(vlay, 15), gui_frGreen(vlay, 15), gui_frBlue(vlay, 15))
        gui16.ForeColor = Color.FromArgb(gui_frRed(vlay, 16), gui_frGreen(vlay, 16), gui_frBlue(vlay, 16))
        gui17.ForeColor = Color.FromArgb(gui_frRed(vlay, 17), gui_frGreen(vlay, 17), gui_frBlue(vlay, 17))
        gui18.ForeColor = Color.FromArgb(gui_frRed(vlay, 18), gui_frGreen(vlay, 18), gui_frBlue(vlay, 18))
        gui19.ForeColor = Color.FromArgb(gui_frRed(vlay, 19), gui_frGreen(vlay, 19), gui_frBlue(vlay, 19))
        gui20.ForeColor = Color.FromArgb(gui_frRed(vlay, 20), gui_frGreen(vlay, 20), gui_frBlue(vlay, 20))
        gui21.ForeColor = Color.FromArgb(gui_frRed(vlay, 21), gui_frGreen(vlay, 21), gui_frBlue(vlay, 21))
        gui22.ForeColor = Color.FromArgb(gui_frRed(vlay, 22), gui_frGreen(vlay, 22), gui_frBlue(vlay, 22))
        gui23.ForeColor = Color.FromArgb(gui_frRed(vlay, 23), gui_frGreen(vlay, 23), gui_frBlue(vlay, 23))
        gui24.ForeColor = Color.FromArgb(gui_frRed(vlay, 24), gui_frGreen(vlay, 24), gui_frBlue(vlay, 24))
        gui25.ForeColor = Color.FromArgb(gui_frRed(vlay, 25), gui_frGreen(vlay, 25), gui_frBlue(vlay, 25))
        gui26.ForeColor = Color.FromArgb(gui_frRed(vlay, 26), gui_frGreen(vlay, 26), gui_frBlue(vlay, 26))
        gui27.ForeColor = Color.FromArgb(gui_frRed(vlay, 27), gui_frGreen(vlay, 27), gui_frBlue(vlay, 27))
        gui28.ForeColor = Color.FromArgb(gui_frRed(vlay, 28), gui_frGreen(vlay, 28), gui_frBlue(vlay, 28))
        ' Nothing here catches errors, and FromArgb throws ArgumentException when any component
        ' lies outside 0 to 255, such as a red entry of 300 or -1. The lines run top to bottom, so
        ' elements before the failing line keep their new colours. The failing element and every
        ' one after it keep their old colours. The exception then passes to the caller, which can
        ' leave the form showing two schemes at once.
        gui29.ForeColor = Color.FromArgb(gui_frRed(vlay, 29), gui_frGreen(vlay, 29), gui_frBlue(vlay, 29))
        gui30.ForeColor = Color.FromArgb(gui_frRed(vlay, 30), gui_frGreen(vlay, 30), gui_frBlue(vlay, 30))
        gui31.ForeColor = Color.FromArgb(gui_frRed(vlay, 31), gui_frGreen(vlay, 31), gui_frBlue(vlay, 31))
        gui32.ForeColor = Color.FromArgb(gui_frRed(vlay, 32), gui_frGreen(vlay, 32), gui_frBlue(vlay, 32))
        gui33.ForeColor = Color.FromArgb(gui_frRed(vlay, 33), gui_frGreen(vlay, 33), gui_frBlue(vlay, 33))
        gui34.ForeColor = Color.FromArgb(gui_frRed(vlay, 34), gui_frGreen(vlay, 34), gui_frBlue(vlay, 34))
        gui35.ForeColor = Color.FromArgb(gui_frRed(vlay, 35), gui_frGreen(vlay, 35), gui_frBlue(vlay, 35))
        gui36.ForeColor = Color.FromArgb(gui_frRed(vlay, 36), gui_frGreen(vlay, 36), gui_frBlue(vlay, 36))
        gui37.ForeColor = Color.FromArgb(gui_frRed(vlay, 37), gui_frGreen(vlay, 37), gui_frBlue(vlay, 37))
        gui38.ForeColor = Color.FromArgb(gui_frRed(vlay, 38), gui_frGreen(vlay, 38), gui_frBlue(vlay, 38))
        gui39.ForeColor = Color.FromArgb(gui_frRed(vlay, 39), gui_frGreen(vlay, 39), gui_frBlue(vlay, 39))
        gui40.ForeColor = Color.FromArgb(gui_frRed(vlay, 40), gui_frGreen(vlay, 40), gui_frBlue(vlay, 40))
        gui41.ForeColor = Color.FromArgb(gui_frRed(vlay, 41), gui_frGreen(vlay, 41), gui_frBlue(vlay, 41))
        gui42.ForeColor = Color.FromArgb(gui_frRed(vlay, 42), gui_frGreen(vlay, 42), gui_frBlue(vlay, 42))
        gui43.ForeColor = Color.FromArgb(gui_frRed(vlay, 43), gui_frGreen(vlay, 43), gui_frBlue(vlay, 43))
        gui44.ForeColor = Color.FromArgb(gui_frRed(vlay, 44), gui_frGreen(vlay, 44), gui_frBlue(vlay, 44))
        gui45.ForeColor = Color.FromArgb(gui_frRed(vlay, 45), gui_frGreen(vlay, 45), gui_frBlue(vlay, 45))
        gui46.ForeColor = Color.FromArgb(gui_frRed(vlay, 46), gui_frGreen(vlay, 46), gui_frBlue(vlay, 46))
        gui47.ForeColor = Color.FromArgb(gui_frRed(vlay, 47), gui_frGreen(vlay, 47), gui_frBlue(vlay, 47))
        gui48.ForeColor = Color.FromArgb(gui_frRed(vlay, 48), gui_frGreen(vlay, 48), gui_frBlue(vlay, 48))
        gui49.ForeColor = Color.FromArgb(gui_frRed(vlay, 49), gui_frGreen(vlay, 49), gui_frBlue(vlay, 49))
        gui50.ForeColor = Color.FromArgb(gui_frRed(vlay, 50), gui_frGreen(vlay, 50), gui_frBlue(vlay, 50))
        gui51.ForeColor = Color.FromArgb(gui_frRed(vlay, 51), gui_frGreen(vlay, 51), gui_frBlue(vlay, 51))
        gui52.ForeColor = Color.FromArgb(gui_frRed(vlay, 52), gui_frGreen(vlay, 52), gui_frBlue(vlay, 52))
        gui53.ForeColor = Color.FromArgb(gui_frRed(vlay, 53), gui_frGreen(vlay, 53), gui_frBlue(vlay, 53))
        gui54.ForeColor = Color.FromArgb(gui_frRed(vlay, 54), gui_frGreen(vlay, 54), gui_frBlue(vlay, 54))
        gui55.ForeColor = Color.FromArgb(gui_frRed(vlay, 55), gui_frGreen(vlay, 55), gui_frBlue(vlay, 55))
        gui56.ForeColor = Color.FromArgb(gui_frRed(vlay, 56), gui_frGreen(vlay, 56), gui_frBlue(vlay, 56))
        gui57.ForeColor = Color.FromArgb(gui_frRed(vlay, 57), gui_frGreen(vlay, 57), gui_frBlue(vlay, 57))
        gui58.ForeColor = Color.FromArgb(gui_frRed(vlay, 58), gui_frGreen(vlay, 58), gui_frBlue(vlay, 58))
        gui59.ForeColor = Color.FromArgb(gui_frRed(vlay, 59), gui_frGreen(vlay, 59), gui_frBlue(vlay, 59))
        gui60.ForeColor = Color.FromArgb(gui_frRed(vlay, 60), gui_frGreen(vlay, 60), gui_frBlue(vlay, 60))
        gui61.ForeColor = Color.FromArgb(gui_frRed(vlay, 61), gui_frGreen(vlay, 61), gui_frBlue(vlay, 61))
        gui62.ForeColor = Color.FromArgb(gui_frRed(vlay, 62), gui_frGreen(vlay, 62), gui_frBlue(vlay, 62))
        gui63.ForeColor = Color.FromArgb(gui_frRed(vlay, 63), gui_frGreen(vlay, 63), gui_frBlue(vlay, 63))
        ' A wrong column index on a line such as this one raises no error as long as the column is
        ' in range. The element would simply take another element's colour, so the name's digits
        ' and the index need checking by eye after any edit.
        gui64.ForeColor = Color.FromArgb(gui_frRed(vlay, 64), gui_frGreen(vlay, 64), gui_frBlue(vlay, 64))
        gui65.ForeColor = Color.FromArgb(gui_frRed(vlay, 65), gui_frGreen(vlay, 65), gui_frBlue(vlay, 65))
        gui66.ForeColor = Color.FromArgb(gui_frRed(vlay, 66), gui_frGreen(vlay, 66), gui_frBlue(vlay, 66))
        gui67.ForeColor = Color.FromArgb(gui_frRed(vlay, 67), gui_frGreen(vlay, 67), gui_frBlue(vlay, 67))
        gui68.ForeColor = Color.FromArgb(gui_frRed(vlay, 68), gui_frGreen(vlay, 68), gui_frBlue(vlay, 68))
        gui69.ForeColor = Color.FromArgb(gui_frRed(vlay, 69), gui_frGreen(vlay, 69), gui_frBlue(vlay, 69))
        gui70.ForeColor = Color.FromArgb(gui_frRed(vlay, 70), gui_frGreen(vlay, 70), gui_frBlue(vlay, 70))
        gui71.ForeColor = Color.FromArgb(gui_frRed(vlay, 71), gui_frGreen(vlay, 71), gui_frBlue(vlay, 71))
        gui72.ForeColor = Color.FromArgb(gui_frRed(vlay, 72), gui_frGreen(vlay, 72), gui_frBlue(vlay, 72))
        gui73.ForeColor = Color.FromArgb(gui_frRed(vlay, 73), gui_frGreen(vlay, 73), gui_frBlue(vlay, 73))
        gui74.ForeColor = Color.FromArgb(gui_frRed(vlay, 74), gui_frGreen(vlay, 74), gui_frBlue(vlay, 74))
        gui75.ForeColor = Color.FromArgb(gui_frRed(vlay, 75), gui_frGreen(vlay, 75), gui_frBlue(vlay, 75))
        gui76.ForeColor = Color.FromArgb(gui_frRed(vlay, 76), gui_frGreen(vlay, 76), gui_frBlue(vlay, 76))
        gui77.ForeColor = Color.FromArgb(gui_frRed(vlay, 77), gui_frGreen(vlay, 77), gui_frBlue(vlay, 77))
        gui78.ForeColor = Color.FromArgb(gui_frRed(vlay, 78), gui_frGreen(vlay, 78), gui_frBlue(vlay, 78))
        gui79.ForeColor = Color.FromArgb(gui_frRed(vlay, 79), gui_frGreen(vlay, 79), gui_frBlue(vlay, 79))
        gui80.ForeColor = Color.FromArgb(gui_frRed(vlay, 80), gui_frGreen(vlay, 80), gui_frBlue(vlay, 80))
        gui81.ForeColor = Color.FromArgb(gui_frRed(vlay, 81), gui_frGreen(vlay, 81), gui_frBlue(vlay, 81))
        gui82.ForeColor = Color.FromArgb(gui_frRed(vlay, 82), gui_frGreen(vlay, 82), gui_frBlue(vlay, 82))
        gui83.ForeColor = Color.FromArgb(gui_frRed(vlay, 83), gui_frGreen(vlay, 83), gui_frBlue(vlay, 83))
        gui84.ForeColor = Color.FromArgb(gui_frRed(vlay, 84), gui_frGreen(vlay, 84), gui_frBlue(vlay, 84))
        gui85.ForeColor = Color.FromArgb(gui_frRed(vlay, 85), gui_frGreen(vlay, 85), gui_frBlue(vlay, 85))
        gui86.ForeColor = Color.FromArgb(gui_frRed(vlay, 86), gui_frGreen(vlay, 86), gui_frBlue(vlay, 86))
        gui87.ForeColor = Color.FromArgb(gui_frRed(vlay, 87), gui_frGreen(vlay, 87), gui_frBlue(vlay, 87))
        gui88.ForeColor = Color.FromArgb(gui_frRed(vlay, 88), gui_frGreen(vlay, 88), gui_frBlue(vlay, 88))
        ' Each assignment is independent of the others, so reordering these lines changes nothing
        ' on success. The order matters only for which elements already have new colours when a
        ' bad entry stops the run partway.
        gui89.ForeColor = Color.FromArgb(gui_frRed(vlay, 89), gui_frGreen(vlay, 89), gui_frBlue(vlay, 89))
        gui90.ForeColor = Color.FromArgb(gui_frRed(vlay, 90), gui_frGreen(vlay, 90), gui_frBlue(vlay, 90))
        gui91.ForeColor = Color.FromArgb(gui_frRed(vlay, 91), gui_frGreen(vlay, 91), gui_frBlue(vlay, 91))
        gui92.ForeColor = Color.FromArgb(gui_frRed(vlay, 92), gui_frGreen(vlay, 92), gui_frBlue(vlay, 92))
        gui93.ForeColor = Color.FromArgb(gui_frRed(vlay, 93), gui_frGreen(vlay, 93), gui_frBlue(vlay, 93))
        gui94.ForeColor = Color.FromArgb(gui_frRed(vlay, 94), gui_frGreen(vlay, 94), gui_frBlue(vlay, 94))
        gui95.ForeColor = Color.FromArgb(gui_frRed(vlay, 95), gui_frGreen(vlay, 95), gui_frBlue(vlay, 95))
        gui96.ForeColor = Color.FromArgb(gui_frRed(vlay, 96), gui_frGreen(vlay, 96), gui_frBlue(vlay, 96))
        gui97.ForeColor = Color.FromArgb(gui_frRed(vlay, 97), gui_frGreen(vlay, 97), gui_frBlue(vlay, 97))
        gui98.ForeColor = Color.FromArgb(gui_frRed(vlay, 98), gui_frGreen(vlay, 98), gui_frBlue(vlay, 98))
        gui99.ForeColor = Color.FromArgb(gui_frRed(vlay, 99), gui_frGreen(vlay, 99), gui_frBlue(vlay, 99))
        gui100.ForeColor = Color.FromArgb(gui_frRed(vlay, 100), gui_frGreen(vlay, 100), gui_frBlue(vlay, 100))
        gui101.ForeColor = Color.FromArgb(gui_frRed(vlay, 101), gui_frGreen(vlay, 101), gui_frBlue(vlay, 101))
        gui102.ForeColor = Color.FromArgb(gui_frRed(vlay, 102), gui_frGreen(vlay, 102), gui_frBlue(vlay, 102))
        gui103.ForeColor = Color.FromArgb(gui_frRed(vlay, 103), gui_frGreen(vlay, 103), gui_frBlue(vlay, 103))
        gui104.ForeColor = Color.FromArgb(gui_frRed(vlay, 104), gui_frGreen(vlay, 104), gui_frBlue(vlay, 104))
        gui105.ForeColor = Color.FromArgb(gui_frRed(vlay, 105), gui_frGreen(vlay, 105), gui_frBlue(vlay, 105))
        gui106.ForeColor = Color.FromArgb(gui_frRed(vlay, 106), gui_frGreen(vlay, 106), gui_frBlue(vlay, 106))
        gui107.ForeColor = Color.FromArgb(gui_frRed(vlay, 107), gui_frGreen(vlay, 107), gui_frBlue(vlay, 107))
        gui108.ForeColor = Color.FromArgb(gui_frRed(vlay, 108), gui_frGreen(vlay, 108), gui_frBlue(vlay, 108))
        gui109.ForeColor = Color.FromArgb(gui_frRed(vlay, 109), gui_frGreen(vlay, 109), gui_frBlue(vlay, 109))
        gui110.ForeColor = Color.FromArgb(gui_frRed(vlay, 110), gui_frGreen(vlay, 110), gui_frBlue(vlay, 110))
        gui111.ForeColor = Color.FromArgb(gui_frRed(vlay, 111), gui_frGreen(vlay, 111), gui_frBlue(vlay, 111))
        gui112.ForeColor = Color.FromArgb(gui_frRed(vlay, 112), gui_frGreen(vlay, 112), gui_frBlue(vlay, 112))
        gui113.ForeColor = Color.FromArgb(gui_frRed(vlay, 113), gui_frGreen(vlay, 113), gui_frBlue(vlay, 113))
        gui114.ForeColor = Color.FromArgb(gui_frRed(vlay, 114), gui_frGreen(vlay, 114), gui_frBlue(vlay, 114))
        gui115.ForeColor = Color.FromArgb(gui_frRed(vlay, 115), gui_frGreen(vlay, 115), gui_frBlue(vlay, 115))
        gui116.ForeColor = Color.FromArgb(gui_frRed(vlay, 116), gui_frGreen(vlay, 116), gui_frBlue(vlay, 116))
        gui117.ForeColor = Color.FromArgb(gui_frRed(vlay, 117), gui_frGreen(vlay, 117), gui_frBlue(vlay, 117))
        gui118.ForeColor = Color.FromArgb(gui_frRed(vlay, 118), gui_frGreen(vlay, 118), gui_frBlue(vlay, 118))
        gui119.ForeColor = Color.FromArgb(gui_frRed(vlay, 119), gui_frGreen(vlay, 119), gui_frBlue(vlay, 119))
        gui120.ForeColor = Color.FromArgb(gui_frRed(vlay, 120), gui_frGreen(vlay, 120), gui_frBlue(vlay, 120))
        gui121.ForeColor = Color.FromArgb(gui_frRed(vlay, 121), gui_frGreen(vlay, 121), gui_frBlue(vlay, 121))
        gui122.ForeColor = Color.FromArgb(gui_frRed(vlay, 122), gui_frGreen(vlay, 122), gui_frBlue(vlay, 122))
        gui123.ForeColor = Color.FromArgb(gui_frRed(vlay, 123), gui_frGreen(vlay, 123), gui_frBlue(vlay, 123))
        gui124.ForeColor = Color.FromArgb(gui_frRed(vlay, 124), gui_frGreen(vlay, 124), gui_frBlue(vlay, 124))
        gui125.ForeColor = Color.FromArgb(gui_frRed(vlay, 125), gui_frGreen(vlay, 125), gui_frBlue(vlay, 125))
        gui126.ForeColor = Color.FromArgb(gui_frRed(vlay, 126), gui_frGreen(vlay, 126), gui_frBlue(vlay, 126))
        gui127.ForeColor = Color.FromArgb(gui_frRed(vlay, 127), gui_frGreen(vlay, 127), gui_frBlue(vlay, 127))
        gui128.ForeColor = Color.FromArgb(gui_frRed(vlay, 128), gui_frGreen(vlay, 128), gui_frBlue(vlay, 128))
        gui129.ForeColor = Color.FromArgb(gui_frRed(vlay, 129), gui_frGreen(vlay, 129), gui_frBlue(vlay, 129))
        gui130.ForeColor = Color.FromArgb(gui_frRed(vlay, 130), gui_frGreen(vlay, 130), gui_frBlue(vlay, 130))
        ' gui131 is the last element whose ForeColor is set. Moving this boundary means moving the
        ' matching columns too, because the tables carry no marker of which property each column
        ' feeds.
        gui131.ForeColor = Color.FromArgb(gui_frRed(vlay, 131), gui_frGreen(vlay, 131), gui_frBlue(vlay, 131))
        ' From column 132 the same table colour goes to FillColor instead of ForeColor. In one row
        ' of these "foreground" tables, a column's position is therefore the only thing that tells
        ' which elements use it for text and which use it for fill. Columns 132 to 141 feed ten
        ' elements this way.
        gui132.FillColor = Color.FromArgb(gui_frRed(vlay, 132), gui_frGreen(vlay, 132), gui_frBlue(vlay, 132))
        gui133.FillColor = Color.FromArgb(gui_frRed(vlay, 133), gui_frGreen(vlay, 133), gui_frBlue(vlay, 133))
        gui134.FillColor = Color.FromArgb(gui_frRed(vlay, 134), gui_frGreen(vlay, 134), gui_frBlue(vlay, 134))
        gui135.FillColor = Color.FromArgb(gui_frRed(vlay, 135), gui_frGreen(vlay, 135), gui_frBlue(vlay, 135))
        gui136.FillColor = Color.FromArgb(gui_frRed(vlay, 136), gui_frGreen(vlay, 136), gui_frBlue(vlay, 136))
        ' These elements only receive FillColor here. Any ForeColor they expose is left as it was,
        ' so a scheme change through this method does not reach it.
        gui137.FillColor = Color.FromArgb(gui_frRed(vlay, 137), gui_frGreen(vlay, 137), gui_frBlue(vlay, 137))
        gui138.FillColor = Color.FromArgb(gui_frRed(vlay, 138), gui_frGreen(vlay, 138), gui_frBlue(vlay, 138))
        gui139.FillColor = Color.FromArgb(gui_frRed(vlay, 139), gui_frGreen(vlay, 139), gui_frBlue(vlay, 139))
        gui140.FillColor = Color.FromArgb(gui_frRed(vlay, 140), gui_frGreen(vlay, 140), gui_frBlue(vlay, 140))
        gui141.FillColor = Color.FromArgb(gui_frRed(vlay, 141), gui_frGreen(vlay, 141), gui_frBlue(vlay, 141))
        ' Columns 142 to 150 are written to BorderColor, so for these nine elements the row sets
        ' only the outline colour. Their other colour properties are untouched by this method.
        gui142.BorderColor = Color.FromArgb(gui_frRed(vlay, 142), gui_frGreen(vlay, 142), gui_frBlue(vlay, 142))
        gui143.BorderColor = Color.FromArgb(gui_frRed(vlay, 143), gui_frGreen(vlay, 143), gui_frBlue(vlay, 143))
        gui144.BorderColor = Color.FromArgb(gui_frRed(vlay, 144), gui_frGreen(vlay, 144), gui_frBlue(vlay, 144))
        gui145.BorderColor = Color.FromArgb(gui_frRed(vlay, 145), gui_frGreen(vlay, 145), gui_frBlue(vlay, 145))
        ' The same 0 to 255 range check applies here as on every line. A bad entry this far down
        ' still leaves every ForeColor and FillColor element already updated.
        gui146.BorderColor = Color.FromArgb(gui_frRed(vlay, 146), gui_frGreen(vlay, 146), gui_frBlue(vlay, 146))
        gui147.BorderColor = Color.FromArgb(gui_frRed(vlay, 147), gui_frGreen(vlay, 147), gui_frBlue(vlay, 147))
        gui148.BorderColor = Color.FromArgb(gui_frRed(vlay, 148), gui_frGreen(vlay, 148), gui_frBlue(vlay, 148))
        gui149.BorderColor = Color.FromArgb(gui_frRed(vlay, 149), gui_frGreen(vlay, 149), gui_frBlue(vlay, 149))
        ' gui150 in column 150 is the highest column read, and it sets the minimum size of the
        ' tables' second dimension. When it succeeds, all 150 elements show row vlay's colours.
        gui150.BorderColor = Color.FromArgb(gui_frRed(vlay, 150), gui_frGreen(vlay, 150), gui_frBlue(vlay, 150))
    End Sub
End Class
