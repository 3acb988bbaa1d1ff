' Restyles a fixed set of 131 numbered controls, gui1 through gui131, from three parallel tables
' that hold each control's font name, size and style. The single method uses the shared value vlay
' to pick one row of those tables and the control's number as the column, so control guiN takes
' entry (vlay, N) from each table. The method only reads vlay and the tables, so they must be
' filled before the call. Calling it again after vlay changes moves every control to the other
' row. An error on one control is ignored, and the remaining controls still get their fonts.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Drawing2D
Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a new Font for each control from the three tables and assigns it, with one statement
    ''' per control, in ascending order from 1 to 131. There is no loop, so the link between a
    ''' control and its table column exists only in the literal index written on each line. A
    ''' control with no line here is never restyled by this method.
    ''' </summary>
    Sub Set_gui_font()
        ' With Resume Next in force, a statement that raises skips only its own assignment, and
        ' execution continues with the next control, so the failing control keeps the font it had.
        ' Typical triggers are a size of zero or less, which the Font constructor rejects with an
        ' ArgumentException, or a vlay or column index outside the bounds of the tables. No error
        ' reaches the caller, so a bad table entry shows up only as a control that did not change.
        On Error Resume Next
        ' Worked example for the first control: with vlay = 2, gui1 gets a font built from
        ' Gui_Fontname(2, 1), gui_Fontsize(2, 1) and gui_fonttype(2, 1). If those hold a family
        ' name, 10 and a bold style, and gui1 currently draws in points, gui1 ends up with a
        ' 10-point bold font of that family. The right-hand side is evaluated before the
        ' assignment, so gui1.Font.Unit is read from the font being replaced.
        gui1.Font = New Font(Gui_Fontname(vlay, 1), gui_Fontsize(vlay, 1), gui_fonttype(vlay, 1), gui1.Font.Unit)
        ' The unit argument is copied from each control's own current font rather than fixed, so
        ' the same size number can mean different things on different controls. A table size of 12
        ' is 12 points on a control whose font uses GraphicsUnit.Point and 12 pixels on one that
        ' uses GraphicsUnit.Pixel. Changing a control's font unit in the designer therefore
        ' changes how its table size is read here.
        gui2.Font = New Font(Gui_Fontname(vlay, 2), gui_Fontsize(vlay, 2), gui_fonttype(vlay, 2), gui2.Font.Unit)
        gui3.Font = New Font(Gui_Fontname(vlay, 3), gui_Fontsize(vlay, 3), gui_fonttype(vlay, 3), gui3.Font.Unit)
        gui4.Font = New Font(Gui_Fontname(vlay, 4), gui_Fontsize(vlay, 4), gui_fonttype(vlay, 4), gui4.Font.Unit)
        gui5.Font = New Font(Gui_Fontname(vlay, 5), gui_Fontsize(vlay, 5), gui_fonttype(vlay, 5), gui5.Font.Unit)
        gui6.Font = New Font(Gui_Fontname(vlay, 6), gui_Fontsize(vlay, 6), gui_fonttype(vlay, 6), gui6.Font.Unit)
        gui7.Font = New Font(Gui_Fontname(vlay, 7), gui_Fontsize(vlay, 7), gui_fonttype(vlay, 7), gui7.Font.Unit)
        gui8.Font = New Font(Gui_Fontname(vlay, 8), gui_Fontsize(vlay, 8), gui_fonttype(vlay, 8), gui8.Font.Unit)
        gui9.Font = New Font(Gui_Fontname(vlay, 9), gui_Fontsize(vlay, 9), gui_fonttype(vlay, 9), gui9.Font.Unit)
        gui10.Font = New Font(Gui_Fontname(vlay, 10), gui_Fontsize(vlay, 10), gui_fonttype(vlay, 10), gui10.Font.Unit)
        gui11.Font = New Font(Gui_Fontname(vlay, 11), gui_Fontsize(vlay, 11), gui_fonttype(vlay, 11), gui11.Font.Unit)
        gui12.Font = New Font(Gui_Fontname(vlay, 12), gui_Fontsize(vlay, 12), gui_fonttype(vlay, 12), gui12.Font.Unit)
        gui13.Font = New Font(Gui_Fontname(vlay, 13), gui_Fontsize(vlay, 13), gui_fonttype(vlay, 13), gui13.Font.Unit)
        gui14.Font = New Font(Gui_Fontname(vlay, 14), gui_Fontsize(vlay, 14), gui_fonttype(vlay, 14), gui14.Font.Unit)
        gui15.Font = New Font(Gui_Fontname(vlay, 15), gui_Fontsize(vlay, 15), gui_fonttype(vlay, 15), gui15.Font.Unit)
        gui16.Font = New Font(Gui_Fontname(vlay, 16), gui_Fontsize(vlay, 16), gui_fonttype(vlay, 16), gui16.Font.Unit)
        gui17.Font = New Font(Gui_Fontname(vlay, 17), gui_Fontsize(vlay, 17), gui_fonttype(vlay, 17), gui17.Font.Unit)
        gui18.Font = New Font(Gui_Fontname(vlay, 18), gui_Fontsize(vlay, 18), gui_fonttype(vlay, 18), gui18.Font.Unit)
        gui19.Font = New Font(Gui_Fontname(vlay, 19), gui_Fontsize(vlay, 19), gui_fonttype(vlay, 19), gui19.Font.Unit)
        ' Each line stands alone. If column 20 holds an invalid size, gui20 is left unchanged, but
        ' gui21 onward are still set, because Resume Next moves on to the following statement.
        gui20.Font = New Font(Gui_Fontname(vlay, 20), gui_Fontsize(vlay, 20), gui_fonttype(vlay, 20), gui20.Font.Unit)
        gui21.Font = New Font(Gui_Fontname(vlay, 21), gui_Fontsize(vlay, 21), gui_fonttype(vlay, 21), gui21.Font.Unit)
        gui22.Font = New Font(Gui_Fontname(vlay, 22), gui_Fontsize(vlay, 22), gui_fonttype(vlay, 22), gui22.Font.Unit)
        gui23.Font = New Font(Gui_Fontname(vlay, 23), gui_Fontsize(vlay, 23), gui_fonttype(vlay, 23), gui23.Font.Unit)
        gui24.Font = New Font(Gui_Fontname(vlay, 24), gui_Fontsize(vlay, 24), gui_fonttype(vlay, 24), gui24.Font.Unit)
        gui25.Font = New Font(Gui_Fontname(vlay, 25), gui_Fontsize(vlay, 25), gui_fonttype(vlay, 25), gui25.Font.Unit)
        gui26.Font = New Font(Gui_Fontname(vlay, 26), gui_Fontsize(vlay, 26), gui_fonttype(vlay, 26), gui26.Font.Unit)
        gui27.Font = New Font(Gui_Fontname(vlay, 27), gui_Fontsize(vlay, 27), gui_fonttype(vlay, 27), gui27.Font.Unit)
        gui28.Font = New Font(Gui_Fontname(vlay, 28), gui_Fontsize(vlay, 28), gui_fonttype(vlay, 28), gui28.Font.Unit)
        gui29.Font = New Font(Gui_Fontname(vlay, 29), gui_Fontsize(vlay, 29), gui_fonttype(vlay, 29), gui29.Font.Unit)
        gui30.Font = New Font(Gui_Fontname(vlay, 30), gui_Fontsize(vlay, 30), gui_fonttype(vlay, 30), gui30.Font.Unit)
        gui31.Font = New Font(Gui_Fontname(vlay, 31), gui_Fontsize(vlay, 31), gui_fonttype(vlay, 31), gui31.Font.Unit)
        gui32.Font = New Font(Gui_Fontname(vlay, 32), gui_Fontsize(vlay, 32), gui_fonttype(vlay, 32), gui32.Font.Unit)
        gui33.Font = New Font(Gui_Fontname(vlay, 33), gui_Fontsize(vlay, 33), gui_fonttype(vlay, 33), gui33.Font.Unit)
        gui34.Font = New Font(Gui_Fontname(vlay, 34), gui_Fontsize(vlay, 34), gui_fonttype(vlay, 34), gui34.Font.Unit)
        gui35.Font = New Font(Gui_Fontname(vlay, 35), gui_Fontsize(vlay, 35), gui_fonttype(vlay, 35), gui35.Font.Unit)
        gui36.Font = New Font(Gui_Fontname(vlay, 36), gui_Fontsize(vlay, 36), gui_fonttype(vlay, 36), gui36.Font.Unit)
        gui37.Font = New Font(Gui_Fontname(vlay, 37), gui_Fontsize(vlay, 37), gui_fonttype(vlay, 37), gui37.Font.Unit)
        gui38.Font = New Font(Gui_Fontname(vlay, 38), gui_Fontsize(vlay, 38), gui_fonttype(vlay, 38), gui38.Font.Unit)
        gui39.Font = New Font(Gui_Fontname(vlay, 39), gui_Fontsize(vlay, 39), gui_fonttype(vlay, 39), gui39.Font.Unit)
        gui40.Font = New Font(Gui_Fontname(vlay, 40), gui_Fontsize(vlay, 40), gui_fonttype(vlay, 40), gui40.Font.Unit)
        gui41.Font = New Font(Gui_Fontname(vlay, 41), gui_Fontsize(vlay, 41), gui_fonttype(vlay, 41), gui41.Font.Unit)
        gui42.Font = New Font(Gui_Fontname(vlay, 42), gui_Fontsize(vlay, 42), gui_fonttype(vlay, 42), gui42.Font.Unit)
        gui43.Font = New Font(Gui_Fontname(vlay, 43), gui_Fontsize(vlay, 43), gui_fonttype(vlay, 43), gui43.Font.Unit)
        gui44.Font = New Font(Gui_Fontname(vlay, 44), gui_Fontsize(vlay, 44), gui_fonttype(vlay, 44), gui44.Font.Unit)
        ' The third argument is passed as the Font constructor's style, so a table entry can
        ' combine FontStyle flags, such as bold together with italic. Every style bit it carries
        ' applies to all of the control's text.
        gui45.Font = New Font(Gui_Fontname(vlay, 45), gui_Fontsize(vlay, 45), gui_fonttype(vlay, 45), gui45.Font.Unit)
        gui46.Font = New Font(Gui_Fontname(vlay, 46), gui_Fontsize(vlay, 46), gui_fonttype(vlay, 46), gui46.Font.Unit)
        gui47.Font = New Font(Gui_Fontname(vlay, 47), gui_Fontsize(vlay, 47), gui_fonttype(vlay, 47), gui47.Font.Unit)
        gui48.Font = New Font(Gui_Fontname(vlay, 48), gui_Fontsize(vlay, 48), gui_fonttype(vlay, 48), gui48.Font.Unit)
        gui49.Font = New Font(Gui_Fontname(vlay, 49), gui_Fontsize(vlay, 49), gui_fonttype(vlay, 49), gui49.Font.Unit)
        gui50.Font = New Font(Gui_Fontname(vlay, 50), gui_Fontsize(vlay, 50), gui_fonttype(vlay, 50), gui50.Font.Unit)
        gui51.Font = New Font(Gui_Fontname(vlay, 51), gui_Fontsize(vlay, 51), gui_fonttype(vlay, 51), gui51.Font.Unit)
        gui52.Font = New Font(Gui_Fontname(vlay, 52), gui_Fontsize(vlay, 52), gui_fonttype(vlay, 52), gui52.Font.Unit)
        gui53.Font = New Font(Gui_Fontname(vlay, 53), gui_Fontsize(vlay, 53), gui_fonttype(vlay, 53), gui53.Font.Unit)
        gui54.Font = New Font(Gui_Fontname(vlay, 54), gui_Fontsize(vlay, 54), gui_fonttype(vlay, 54), gui54.Font.Unit)
        gui55.Font = New Font(Gui_Fontname(vlay, 55), gui_Fontsize(vlay, 55), gui_fonttype(vlay, 55), gui55.Font.Unit)
        gui56.Font = New Font(Gui_Fontname(vlay, 56), gui_Fontsize(vlay, 56), gui_fonttype(vlay, 56), gui56.Font.Unit)
        gui57.Font = New Font(Gui_Fontname(vlay, 57), gui_Fontsize(vlay, 57), gui_fonttype(vlay, 57), gui57.Font.Unit)
        gui58.Font = New Font(Gui_Fontname(vlay, 58), gui_Fontsize(vlay, 58), gui_fonttype(vlay, 58), gui58.Font.Unit)
        gui59.Font = New Font(Gui_Fontname(vlay, 59), gui_Fontsize(vlay, 59), gui_fonttype(vlay, 59), gui59.Font.Unit)
        gui60.Font = New Font(Gui_Fontname(vlay, 60), gui_Fontsize(vlay, 60), gui_fonttype(vlay, 60), gui60.Font.Unit)
        gui61.Font = New Font(Gui_Fontname(vlay, 61), gui_Fontsize(vlay, 61), gui_fonttype(vlay, 61), gui61.Font.Unit)
        gui62.Font = New Font(Gui_Fontname(vlay, 62), gui_Fontsize(vlay, 62), gui_fonttype(vlay, 62), gui62.Font.Unit)
        gui63.Font = New Font(Gui_Fontname(vlay, 63), gui_Fontsize(vlay, 63), gui_fonttype(vlay, 63), gui63.Font.Unit)
        gui64.Font = New Font(Gui_Fontname(vlay, 64), gui_Fontsize(vlay, 64), gui_fonttype(vlay, 64), gui64.Font.Unit)
        ' A family name that is not installed does not raise an error here, because the Font
        ' constructor substitutes a default family. An unknown name in Gui_Fontname still changes
        ' the size and style but shows a different typeface.
        gui65.Font = New Font(Gui_Fontname(vlay, 65), gui_Fontsize(vlay, 65), gui_fonttype(vlay, 65), gui65.Font.Unit)
        gui66.Font = New Font(Gui_Fontname(vlay, 66), gui_Fontsize(vlay, 66), gui_fonttype(vlay, 66), gui66.Font.Unit)
        gui67.Font = New Font(Gui_Fontname(vlay, 67), gui_Fontsize(vlay, 67), gui_fonttype(vlay, 67), gui67.Font.Unit)
        gui68.Font = New Font(Gui_Fontname(vlay, 68), gui_Fontsize(vlay, 68), gui_fonttype(vlay, 68), gui68.Font.Unit)
        gui69.Font = New Font(Gui_Fontname(vlay, 69), gui_Fontsize(vlay, 69), gui_fonttype(vlay, 69), gui69.Font.Unit)
        gui70.Font = New Font(Gui_Fontname(vlay, 70), gui_Fontsize(vlay, 70), gui_fonttype(vlay, 70), gui70.Font.Unit)
        gui71.Font = New Font(Gui_Fontname(vlay, 71), gui_Fontsize(vlay, 71), gui_fonttype(vlay, 71), gui71.Font.Unit)
        gui72.Font = New Font(Gui_Fontname(vlay, 72), gui_Fontsize(vlay, 72), gui_fonttype(vlay, 72), gui72.Font.Unit)
        gui73.Font = New Font(Gui_Fontname(vlay, 73), gui_Fontsize(vlay, 73), gui_fonttype(vlay, 73), gui73.Font.Unit)
        gui74.Font = New Font(Gui_Fontname(vlay, 74), gui_Fontsize(vlay, 74), gui_fonttype(vlay, 74), gui74.Font.Unit)
        ' vlay must lie within the first dimension of all three tables. If it falls outside, every
        ' one of the 131 statements fails and is skipped, and the method returns with no control
        ' changed.
        gui75.Font = New Font(Gui_Fontname(vlay, 75), gui_Fontsize(vlay, 75), gui_fonttype(vlay, 75), gui75.Font.Unit)
        gui76.Font = New Font(Gui_Fontname(vlay, 76), gui_Fontsize(vlay, 76), gui_fonttype(vlay, 76), gui76.Font.Unit)
        gui77.Font = New Font(Gui_Fontname(vlay, 77), gui_Fontsize(vlay, 77), gui_fonttype(vlay, 77), gui77.Font.Unit)
        gui78.Font = New Font(Gui_Fontname(vlay, 78), gui_Fontsize(vlay, 78), gui_fonttype(vlay, 78), gui78.Font.Unit)
        gui79.Font = New Font(Gui_Fontname(vlay, 79), gui_Fontsize(vlay, 79), gui_fonttype(vlay, 79), gui79.Font.Unit)
        gui80.Font = New Font(Gui_Fontname(vlay, 80), gui_Fontsize(vlay, 80), gui_fonttype(vlay, 80), gui80.Font.Unit)
        gui81.Font = New Font(Gui_Fontname(vlay, 81), gui_Fontsize(vlay, 81), gui_fonttype(vlay, 81), gui81.Font.Unit)
        gui82.Font = New Font(Gui_Fontname(vlay, 82), gui_Fontsize(vlay, 82), gui_fonttype(vlay, 82), gui82.Font.Unit)
        gui83.Font = New Font(Gui_Fontname(vlay, 83), gui_Fontsize(vlay, 83), gui_fonttype(vlay, 83), gui83.Font.Unit)
        gui84.Font = New Font(Gui_Fontname(vlay, 84), gui_Fontsize(vlay, 84), gui_fonttype(vlay, 84), gui84.Font.Unit)
        gui85.Font = New Font(Gui_Fontname(vlay, 85), gui_Fontsize(vlay, 85), gui_fonttype(vlay, 85), gui85.Font.Unit)
        gui86.Font = New Font(Gui_Fontname(vlay, 86), gui_Fontsize(vlay, 86), gui_fonttype(vlay, 86), gui86.Font.Unit)
        gui87.Font = New Font(Gui_Fontname(vlay, 87), gui_Fontsize(vlay, 87), gui_fonttype(vlay, 87), gui87.Font.Unit)
        gui88.Font = New Font(Gui_Fontname(vlay, 88), gui_Fontsize(vlay, 88), gui_fonttype(vlay, 88), gui88.Font.Unit)
        gui89.Font = New Font(Gui_Fontname(vlay, 89), gui_Fontsize(vlay, 89), gui_fonttype(vlay, 89), gui89.Font.Unit)
        ' Setting Font explicitly on a control means it no longer takes its container's font.
        ' After this method runs, later changes to the Font of the form or of a parent panel no
        ' longer reach any of these controls that were set successfully.
        gui90.Font = New Font(Gui_Fontname(vlay, 90), gui_Fontsize(vlay, 90), gui_fonttype(vlay, 90), gui90.Font.Unit)
        gui91.Font = New Font(Gui_Fontname(vlay, 91), gui_Fontsize(vlay, 91), gui_fonttype(vlay, 91), gui91.Font.Unit)
        gui92.Font = New Font(Gui_Fontname(vlay, 92), gui_Fontsize(vlay, 92), gui_fonttype(vlay, 92), gui92.Font.Unit)
        gui93.Font = New Font(Gui_Fontname(vlay, 93), gui_Fontsize(vlay, 93), gui_fonttype(vlay, 93), gui93.Font.Unit)
        gui94.Font = New Font(Gui_Fontname(vlay, 94), gui_Fontsize(vlay, 94), gui_fonttype(vlay, 94), gui94.Font.Unit)
        gui95.Font = New Font(Gui_Fontname(vlay, 95), gui_Fontsize(vlay, 95), gui_fonttype(vlay, 95), gui95.Font.Unit)
        gui96.Font = New Font(Gui_Fontname(vlay, 96), gui_Fontsize(vlay, 96), gui_fonttype(vlay, 96), gui96.Font.Unit)
        gui97.Font = New Font(Gui_Fontname(vlay, 97), gui_Fontsize(vlay, 97), gui_fonttype(vlay, 97), gui97.Font.Unit)
        gui98.Font = New Font(Gui_Fontname(vlay, 98), gui_Fontsize(vlay, 98), gui_fonttype(vlay, 98), gui98.Font.Unit)
        gui99.Font = New Font(Gui_Fontname(vlay, 99), gui_Fontsize(vlay, 99), gui_fonttype(vlay, 99), gui99.Font.Unit)
        gui100.Font = New Font(Gui_Fontname(vlay, 100), gui_Fontsize(vlay, 100), gui_fonttype(vlay, 100), gui100.Font.Unit)
        gui101.Font = New Font(Gui_Fontname(vlay, 101), gui_Fontsize(vlay, 101), gui_fonttype(vlay, 101), gui101.Font.Unit)
        gui102.Font = New Font(Gui_Fontname(vlay, 102), gui_Fontsize(vlay, 102), gui_fonttype(vlay, 102), gui102.Font.Unit)
        gui103.Font = New Font(Gui_Fontname(vlay, 103), gui_Fontsize(vlay, 103), gui_fonttype(vlay, 103), gui103.Font.Unit)
        gui104.Font = New Font(Gui_Fontname(vlay, 104), gui_Fontsize(vlay, 104), gui_fonttype(vlay, 104), gui104.Font.Unit)
        gui105.Font = New Font(Gui_Fontname(vlay, 105), gui_Fontsize(vlay, 105), gui_fonttype(vlay, 105), gui105.Font.Unit)
        gui106.Font = New Font(Gui_Fontname(vlay, 106), gui_Fontsize(vlay, 106), gui_fonttype(vlay, 106), gui106.Font.Unit)
        gui107.Font = New Font(Gui_Fontname(vlay, 107), gui_Fontsize(vlay, 107), gui_fonttype(vlay, 107), gui107.Font.Unit)
        gui108.Font = New Font(Gui_Fontname(vlay, 108), gui_Fontsize(vlay, 108), gui_fonttype(vlay, 108), gui108.Font.Unit)
        gui109.Font = New Font(Gui_Fontname(vlay, 109), gui_Fontsize(vlay, 109), gui_fonttype(vlay, 109), gui109.Font.Unit)
        gui110.Font = New Font(Gui_Fontname(vlay, 110), gui_Fontsize(vlay, 110), gui_fonttype(vlay, 110), gui110.Font.Unit)
        gui111.Font = New Font(Gui_Fontname(vlay, 111), gui_Fontsize(vlay, 111), gui_fonttype(vlay, 111), gui111.Font.Unit)
        gui112.Font = New Font(Gui_Fontname(vlay, 112), gui_Fontsize(vlay, 112), gui_fonttype(vlay, 112), gui112.Font.Unit)
        gui113.Font = New Font(Gui_Fontname(vlay, 113), gui_Fontsize(vlay, 113), gui_fonttype(vlay, 113), gui113.Font.Unit)
        gui114.Font = New Font(Gui_Fontname(vlay, 114), gui_Fontsize(vlay, 114), gui_fonttype(vlay, 114), gui114.Font.Unit)
        gui115.Font = New Font(Gui_Fontname(vlay, 115), gui_Fontsize(vlay, 115), gui_fonttype(vlay, 115), gui115.Font.Unit)
        gui116.Font = New Font(Gui_Fontname(vlay, 116), gui_Fontsize(vlay, 116), gui_fonttype(vlay, 116), gui116.Font.Unit)
        gui117.Font = New Font(Gui_Fontname(vlay, 117), gui_Fontsize(vlay, 117), gui_fonttype(vlay, 117), gui117.Font.Unit)
        gui118.Font = New Font(Gui_Fontname(vlay, 118), gui_Fontsize(vlay, 118), gui_fonttype(vlay, 118), gui118.Font.Unit)
        gui119.Font = New Font(Gui_Fontname(vlay, 119), gui_Fontsize(vlay, 119), gui_fonttype(vlay, 119), gui119.Font.Unit)
        gui120.Font = New Font(Gui_Fontname(vlay, 120), gui_Fontsize(vlay, 120), gui_fonttype(vlay, 120), gui120.Font.Unit)
        ' Index 131 is the highest column read, so the second dimension of each table must reach
        ' 131 for this last control. A shorter table makes the trailing lines fail silently under
        ' Resume Next and leaves those controls with their previous fonts.
        gui121.Font = New Font(Gui_Fontname(vlay, 121), gui_Fontsize(vlay, 121), gui_fonttype(vlay, 121), gui121.Font.Unit)
        gui122.Font = New Font(Gui_Fontname(vlay, 122), gui_Fontsize(vlay, 122), gui_fonttype(vlay, 122), gui122.Font.Unit)
        gui123.Font = New Font(Gui_Fontname(vlay, 123), gui_Fontsize(vlay, 123), gui_fonttype(vlay, 123), gui123.Font.Unit)
        gui124.Font = New Font(Gui_Fontname(vlay, 124), gui_Fontsize(vlay, 124), gui_fonttype(vlay, 124), gui124.Font.Unit)
        gui125.Font = New Font(Gui_Fontname(vlay, 125), gui_Fontsize(vlay, 125), gui_fonttype(vlay, 125), gui125.Font.Unit)
        gui126.Font = New Font(Gui_Fontname(vlay, 126), gui_Fontsize(vlay, 126), gui_fonttype(vlay, 126), gui126.Font.Unit)
        gui127.Font = New Font(Gui_Fontname(vlay, 127), gui_Fontsize(vlay, 127), gui_fonttype(vlay, 127), gui127.Font.Unit)
        gui128.Font = New Font(Gui_Fontname(vlay, 128), gui_Fontsize(vlay, 128), gui_fonttype(vlay, 128), gui128.Font.Unit)
        gui129.Font = New Font(Gui_Fontname(vlay, 129), gui_Fontsize(vlay, 129), gui_fonttype(vlay, 129), gui129.Font.Unit)
        gui130.Font = New Font(Gui_Fontname(vlay, 130), gui_Fontsize(vlay, 130), gui_fonttype(vlay, 130), gui130.Font.Unit)
        gui131.Font = New Font(Gui_Fontname(vlay, 131), gui_Fontsize(vlay, 131), gui_fonttype(vlay, 131), gui131.Font.Unit)
        ' Restores default error handling just before the procedure ends, which closes the region
        ' where errors are skipped. A statement added after this point would raise an error to the
        ' caller instead of being ignored, while statements added above it stay covered by Resume
        ' Next.
        On Error GoTo 0
    End Sub

End Class
