Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The number in each name is the graphic's slot in gui_locx and gui_locy. Adding a graphic
    ''' means declaring it here, giving both arrays a slot for that number in every layout, and
    ''' adding its line to Set_gui_loc. Without that line the graphic stays wherever it was when the
    ''' layout changes.
    ''' </summary>
    Friend WithEvents gui3 As RichTextBox
    ''' <summary>
    ''' Declaration order here is neither numeric nor the order used in Set_gui_loc; that method
    ''' reaches each graphic by its field name, so these lines can be reordered freely, but renaming
    ''' a field means editing its line there as well.
    ''' </summary>
    Friend WithEvents gui4 As RichTextBox
    ''' <summary>
    ''' Friend lets any code in the same assembly reach these fields and change a graphic's Location
    ''' directly; such a move lasts only until the next Set_gui_loc, which overwrites it from the
    ''' arrays.
    ''' </summary>
    Friend WithEvents gui10 As RichTextBox
    Friend WithEvents gui9 As RichTextBox
    Friend WithEvents gui8 As RichTextBox
    Friend WithEvents gui7 As RichTextBox
    ''' <summary>
    ''' WithEvents lets methods of this class attach to a graphic with a Handles clause; if a new
    ''' control is assigned to the field, those handlers move to the new instance and stop receiving
    ''' events from the old one.
    ''' </summary>
    Friend WithEvents gui6 As RichTextBox
    Friend WithEvents gui5 As RichTextBox
    Friend WithEvents gui62 As RichTextBox
    Friend WithEvents gui61 As RichTextBox
    Friend WithEvents gui60 As RichTextBox
    Friend WithEvents gui59 As RichTextBox
    Friend WithEvents gui36 As RichTextBox
    Friend WithEvents gui46 As RichTextBox
    Friend WithEvents gui45 As RichTextBox
    Friend WithEvents gui44 As RichTextBox
    Friend WithEvents gui42 As RichTextBox
    Friend WithEvents gui41 As RichTextBox
    Friend WithEvents gui40 As RichTextBox
    Friend WithEvents gui39 As RichTextBox
    Friend WithEvents gui38 As RichTextBox
    Friend WithEvents gui37 As RichTextBox
    Friend WithEvents gui35 As RichTextBox
    Friend WithEvents gui58 As RichTextBox
    Friend WithEvents gui57 As RichTextBox
    Friend WithEvents gui56 As RichTextBox
    Friend WithEvents gui55 As RichTextBox
    Friend WithEvents gui54 As RichTextBox
    Friend WithEvents gui53 As RichTextBox
    Friend WithEvents gui52 As RichTextBox
    Friend WithEvents gui51 As RichTextBox
    Friend WithEvents gui50 As RichTextBox
    Friend WithEvents gui49 As RichTextBox
    Friend WithEvents gui48 As RichTextBox
    Friend WithEvents gui47 As RichTextBox
    Friend WithEvents gui34 As RichTextBox
    Friend WithEvents gui33 As RichTextBox
    Friend WithEvents gui32 As RichTextBox
    ''' <summary>
    ''' This field spells out the System.Windows.Forms namespace that the others leave to the file's
    ''' imports; its slot, 43, comes from its name, not from where it is declared.
    ''' </summary>
    Friend WithEvents gui43 As System.Windows.Forms.RichTextBox

    ''' <summary>
    ''' Moves each of the 162 graphics to the coordinates stored for layout vlay. The method only
    ''' reads gui_locx, gui_locy and vlay. Setting vlay by itself moves nothing, so this has to be
    ''' called after every change of layout or of stored coordinates. Slot 0 of the second dimension
    ''' is never read.
    ''' </summary>
    Public Sub Set_gui_loc()
        ' Every line indexes the arrays with the same vlay, so the whole screen moves to one
        ' layout. If either array is Nothing this line throws NullReferenceException. If vlay or a
        ' slot is outside the array bounds, IndexOutOfRangeException is raised at that line; every
        ' graphic above it has already moved and the rest keep their old places. Control.Location
        ' is relative to the control's parent, so the text field and picture coordinates are in
        ' that parent's client space.
        gui1.Location = New Point(gui_locx(vlay, 1), gui_locy(vlay, 1))
        ' With vlay = 2, gui_locx(2, 2) = 30 and gui_locy(2, 2) = 80, gui2's top-left corner lands
        ' 30 pixels right of and 80 pixels below its parent's client origin; the first index picks
        ' the layout and the second picks the graphic.
        gui2.Location = New Point(gui_locx(vlay, 2), gui_locy(vlay, 2))
        ' A new Point is built instead of setting Location.X and Location.Y one at a time, because
        ' Location returns a copy of the structure; in Visual Basic, assigning to a member of that
        ' copy does not compile, and one assignment moves the graphic once rather than twice.
        gui3.Location = New Point(gui_locx(vlay, 3), gui_locy(vlay, 3))
        gui4.Location = New Point(gui_locx(vlay, 4), gui_locy(vlay, 4))
        ' Windows Forms raises Move and LocationChanged as a control's position changes, and any
        ' handler runs before the next line does; a handler that changed vlay or the arrays would
        ' make the remaining lines use the new values and leave the screen split between layouts.
        gui5.Location = New Point(gui_locx(vlay, 5), gui_locy(vlay, 5))
        gui6.Location = New Point(gui_locx(vlay, 6), gui_locy(vlay, 6))
        ' Windows Forms only repositions a control whose bounds actually differ, so calling this
        ' method again with unchanged data leaves those graphics where they are.
        gui7.Location = New Point(gui_locx(vlay, 7), gui_locy(vlay, 7))
        gui8.Location = New Point(gui_locx(vlay, 8), gui_locy(vlay, 8))
        gui9.Location = New Point(gui_locx(vlay, 9), gui_locy(vlay, 9))
        gui10.Location = New Point(gui_locx(vlay, 10), gui_locy(vlay, 10))
        gui11.Location = New Point(gui_locx(vlay, 11), gui_locy(vlay, 11))
        gui12.Location = New Point(gui_locx(vlay, 12), gui_locy(vlay, 12))
        gui13.Location = New Point(gui_locx(vlay, 13), gui_locy(vlay, 13))
        gui14.Location = New Point(gui_locx(vlay, 14), gui_locy(vlay, 14))
        gui15.Location = New Point(gui_locx(vlay, 15), gui_locy(vlay, 15))
        gui16.Location = New Point(gui_locx(vlay, 16), gui_locy(vlay, 16))
        ' Negative values or values larger than the parent's client size are accepted without
        ' error; the graphic is then placed partly or wholly outside the visible area of its
        ' parent.
        gui17.Location = New Point(gui_locx(vlay, 17), gui_locy(vlay, 17))
        gui18.Location = New Point(gui_locx(vlay, 18), gui_locy(vlay, 18))
        gui19.Location = New Point(gui_locx(vlay, 19), gui_locy(vlay, 19))
        gui20.Location = New Point(gui_locx(vlay, 20), gui_locy(vlay, 20))
        gui21.Location = New Point(gui_locx(vlay, 21), gui_locy(vlay, 21))
        gui22.Location = New Point(gui_locx(vlay, 22), gui_locy(vlay, 22))
        gui23.Location = New Point(gui_locx(vlay, 23), gui_locy(vlay, 23))
        gui24.Location = New Point(gui_locx(vlay, 24), gui_locy(vlay, 24))
        gui25.Location = New Point(gui_locx(vlay, 25), gui_locy(vlay, 25))
        gui26.Location = New Point(gui_locx(vlay, 26), gui_locy(vlay, 26))
        ' Assigning Location leaves the z-order alone, so the order of these lines has no effect
        ' on which graphic is drawn on top when two placed graphics overlap.
        gui27.Location = New Point(gui_locx(vlay, 27), gui_locy(vlay, 27))
        gui28.Location = New Point(gui_locx(vlay, 28), gui_locy(vlay, 28))
        gui29.Location = New Point(gui_locx(vlay, 29), gui_locy(vlay, 29))
        gui30.Location = New Point(gui_locx(vlay, 30), gui_locy(vlay, 30))
        gui31.Location = New Point(gui_locx(vlay, 31), gui_locy(vlay, 31))
        gui32.Location = New Point(gui_locx(vlay, 32), gui_locy(vlay, 32))
        gui33.Location = New Point(gui_locx(vlay, 33), gui_locy(vlay, 33))
        gui34.Location = New Point(gui_locx(vlay, 34), gui_locy(vlay, 34))
        gui35.Location = New Point(gui_locx(vlay, 35), gui_locy(vlay, 35))
        gui36.Location = New Point(gui_locx(vlay, 36), gui_locy(vlay, 36))
        ' Controls may only be touched from the thread that created them, so a caller on a worker
        ' thread has to run this method on the form's thread through Invoke or BeginInvoke.
        gui37.Location = New Point(gui_locx(vlay, 37), gui_locy(vlay, 37))
        gui38.Location = New Point(gui_locx(vlay, 38), gui_locy(vlay, 38))
        gui39.Location = New Point(gui_locx(vlay, 39), gui_locy(vlay, 39))
        gui40.Location = New Point(gui_locx(vlay, 40), gui_locy(vlay, 40))
        gui41.Location = New Point(gui_locx(vlay, 41), gui_locy(vlay, 41))
        gui42.Location = New Point(gui_locx(vlay, 42), gui_locy(vlay, 42))
        gui43.Location = New Point(gui_locx(vlay, 43), gui_locy(vlay, 43))
        gui44.Location = New Point(gui_locx(vlay, 44), gui_locy(vlay, 44))
        gui45.Location = New Point(gui_locx(vlay, 45), gui_locy(vlay, 45))
        gui46.Location = New Point(gui_locx(vlay, 46), gui_locy(vlay, 46))
        ' Each point is used exactly as stored: nothing here scales for display DPI or form size,
        ' so any such adjustment has to be made to the stored coordinates before this method runs.
        gui47.Location = New Point(gui_locx(vlay, 47), gui_locy(vlay, 47))
        gui48.Location = New Point(gui_locx(vlay, 48), gui_locy(vlay, 48))
        gui49.Location = New Point(gui_locx(vlay, 49), gui_locy(vlay, 49))
        gui50.Location = New Point(gui_locx(vlay, 50), gui_locy(vlay, 50))
        gui51.Location = New Point(gui_locx(vlay, 51), gui_locy(vlay, 51))
        gui52.Location = New Point(gui_locx(vlay, 52), gui_locy(vlay, 52))
        gui53.Location = New Point(gui_locx(vlay, 53), gui_locy(vlay, 53))
        gui54.Location = New Point(gui_locx(vlay, 54), gui_locy(vlay, 54))
        gui55.Location = New Point(gui_locx(vlay, 55), gui_locy(vlay, 55))
        gui56.Location = New Point(gui_locx(vlay, 56), gui_locy(vlay, 56))
        ' Location is applied whether or not the graphic is visible, so a hidden graphic is
        ' already at its layout position when it is shown later.
        gui57.Location = New Point(gui_locx(vlay, 57), gui_locy(vlay, 57))
        gui58.Location = New Point(gui_locx(vlay, 58), gui_locy(vlay, 58))
        gui59.Location = New Point(gui_locx(vlay, 59), gui_locy(vlay, 59))
        gui60.Location = New Point(gui_locx(vlay, 60), gui_locy(vlay, 60))
        gui61.Location = New Point(gui_locx(vlay, 61), gui_locy(vlay, 61))
        gui62.Location = New Point(gui_locx(vlay, 62), gui_locy(vlay, 62))
        gui63.Location = New Point(gui_locx(vlay, 63), gui_locy(vlay, 63))
        gui64.Location = New Point(gui_locx(vlay, 64), gui_locy(vlay, 64))
        gui65.Location = New Point(gui_locx(vlay, 65), gui_locy(vlay, 65))
        gui66.Location = New Point(gui_locx(vlay, 66), gui_locy(vlay, 66))
        ' Only the top-left corner is set; no size is read from the arrays, so a layout that needs
        ' a graphic of another size has to set that size elsewhere.
        gui67.Location = New Point(gui_locx(vlay, 67), gui_locy(vlay, 67))
        gui68.Location = New Point(gui_locx(vlay, 68), gui_locy(vlay, 68))
        gui69.Location = New Point(gui_locx(vlay, 69), gui_locy(vlay, 69))
        gui70.Location = New Point(gui_locx(vlay, 70), gui_locy(vlay, 70))
        gui71.Location = New Point(gui_locx(vlay, 71), gui_locy(vlay, 71))
        gui72.Location = New Point(gui_locx(vlay, 72), gui_locy(vlay, 72))
        gui73.Location = New Point(gui_locx(vlay, 73), gui_locy(vlay, 73))
        gui74.Location = New Point(gui_locx(vlay, 74), gui_locy(vlay, 74))
        gui75.Location = New Point(gui_locx(vlay, 75), gui_locy(vlay, 75))
        gui76.Location = New Point(gui_locx(vlay, 76), gui_locy(vlay, 76))
        ' vlay, gui_locx and gui_locy are the method's whole input, so two calls with the same
        ' values produce the same placement.
        gui77.Location = New Point(gui_locx(vlay, 77), gui_locy(vlay, 77))
        gui78.Location = New Point(gui_locx(vlay, 78), gui_locy(vlay, 78))
        gui79.Location = New Point(gui_locx(vlay, 79), gui_locy(vlay, 79))
        gui80.Location = New Point(gui_locx(vlay, 80), gui_locy(vlay, 80))
        gui81.Location = New Point(gui_locx(vlay, 81), gui_locy(vlay, 81))
        gui82.Location = New Point(gui_locx(vlay, 82), gui_locy(vlay, 82))
        gui83.Location = New Point(gui_locx(vlay, 83), gui_locy(vlay, 83))
        gui84.Location = New Point(gui_locx(vlay, 84), gui_locy(vlay, 84))
        gui85.Location = New Point(gui_locx(vlay, 85), gui_locy(vlay, 85))
        gui86.Location = New Point(gui_locx(vlay, 86), gui_locy(vlay, 86))
        ' If a graphic has Dock set, the parent's layout engine positions it, and the coordinates
        ' assigned here do not hold.
        gui87.Location = New Point(gui_locx(vlay, 87), gui_locy(vlay, 87))
        gui88.Location = New Point(gui_locx(vlay, 88), gui_locy(vlay, 88))
        gui89.Location = New Point(gui_locx(vlay, 89), gui_locy(vlay, 89))
        gui90.Location = New Point(gui_locx(vlay, 90), gui_locy(vlay, 90))
        gui91.Location = New Point(gui_locx(vlay, 91), gui_locy(vlay, 91))
        gui92.Location = New Point(gui_locx(vlay, 92), gui_locy(vlay, 92))
        gui93.Location = New Point(gui_locx(vlay, 93), gui_locy(vlay, 93))
        gui94.Location = New Point(gui_locx(vlay, 94), gui_locy(vlay, 94))
        gui95.Location = New Point(gui_locx(vlay, 95), gui_locy(vlay, 95))
        gui96.Location = New Point(gui_locx(vlay, 96), gui_locy(vlay, 96))
        ' The x for a slot comes from gui_locx and the y from gui_locy, so both must be stored
        ' under the same layout index; a value updated in only one array moves the graphic along
        ' just one axis.
        gui97.Location = New Point(gui_locx(vlay, 97), gui_locy(vlay, 97))
        gui98.Location = New Point(gui_locx(vlay, 98), gui_locy(vlay, 98))
        gui99.Location = New Point(gui_locx(vlay, 99), gui_locy(vlay, 99))
        gui100.Location = New Point(gui_locx(vlay, 100), gui_locy(vlay, 100))
        gui101.Location = New Point(gui_locx(vlay, 101), gui_locy(vlay, 101))
        gui102.Location = New Point(gui_locx(vlay, 102), gui_locy(vlay, 102))
        gui103.Location = New Point(gui_locx(vlay, 103), gui_locy(vlay, 103))
        gui104.Location = New Point(gui_locx(vlay, 104), gui_locy(vlay, 104))
        gui105.Location = New Point(gui_locx(vlay, 105), gui_locy(vlay, 105))
        gui106.Location = New Point(gui_locx(vlay, 106), gui_locy(vlay, 106))
        gui107.Location = New Point(gui_locx(vlay, 107), gui_locy(vlay, 107))
        gui108.Location = New Point(gui_locx(vlay, 108), gui_locy(vlay, 108))
        gui109.Location = New Point(gui_locx(vlay, 109), gui_locy(vlay, 109))
        gui110.Location = New Point(gui_locx(vlay, 110), gui_locy(vlay, 110))
        gui111.Location = New Point(gui_locx(vlay, 111), gui_locy(vlay, 111))
        gui112.Location = New Point(gui_locx(vlay, 112), gui_locy(vlay, 112))
        ' The slot number in each line must match the field name: giving gui113 the coordinates of
        ' slot 114 still compiles and runs, and simply draws that graphic in another place.
        gui113.Location = New Point(gui_locx(vlay, 113), gui_locy(vlay, 113))
        gui114.Location = New Point(gui_locx(vlay, 114), gui_locy(vlay, 114))
        gui115.Location = New Point(gui_locx(vlay, 115), gui_locy(vlay, 115))
        gui116.Location = New Point(gui_locx(vlay, 116), gui_locy(vlay, 116))
        gui117.Location = New Point(gui_locx(vlay, 117), gui_locy(vlay, 117))
        gui118.Location = New Point(gui_locx(vlay, 118), gui_locy(vlay, 118))
        gui119.Location = New Point(gui_locx(vlay, 119), gui_locy(vlay, 119))
        gui120.Location = New Point(gui_locx(vlay, 120), gui_locy(vlay, 120))
        gui121.Location = New Point(gui_locx(vlay, 121), gui_locy(vlay, 121))
        ' Adding a layout means adding a row for its vlay in both arrays; no line here has to
        ' change, since every line reads whatever row vlay names.
        gui122.Location = New Point(gui_locx(vlay, 122), gui_locy(vlay, 122))
        gui123.Location = New Point(gui_locx(vlay, 123), gui_locy(vlay, 123))
        gui124.Location = New Point(gui_locx(vlay, 124), gui_locy(vlay, 124))
        gui125.Location = New Point(gui_locx(vlay, 125), gui_locy(vlay, 125))
        gui126.Location = New Point(gui_locx(vlay, 126), gui_locy(vlay, 126))
        gui127.Location = New Point(gui_locx(vlay, 127), gui_locy(vlay, 127))
        gui128.Location = New Point(gui_locx(vlay, 128), gui_locy(vlay, 128))
        gui129.Location = New Point(gui_locx(vlay, 129), gui_locy(vlay, 129))
        gui130.Location = New Point(gui_locx(vlay, 130), gui_locy(vlay, 130))
        ' This line ends the first run; the method continues at slot 151, and the shapes 132 to
        ' 150 come last, after every picture.
        gui131.Location = New Point(gui_locx(vlay, 131), gui_locy(vlay, 131))
        ' The pictures 151 to 162 are placed before the shapes 132 to 150, so these lines do not
        ' run in slot order. Each line reads only its own slot, so the slot number, not the line's
        ' position, is what ties a graphic to its coordinates.
        gui151.Location = New Point(gui_locx(vlay, 151), gui_locy(vlay, 151))
        ' Because the pictures are placed before the shapes, an exception on any line from here to
        ' slot 162 leaves all of the shapes 132 to 150 at their old positions.
        gui152.Location = New Point(gui_locx(vlay, 152), gui_locy(vlay, 152))
        gui153.Location = New Point(gui_locx(vlay, 153), gui_locy(vlay, 153))
        gui154.Location = New Point(gui_locx(vlay, 154), gui_locy(vlay, 154))
        gui155.Location = New Point(gui_locx(vlay, 155), gui_locy(vlay, 155))
        gui156.Location = New Point(gui_locx(vlay, 156), gui_locy(vlay, 156))
        gui157.Location = New Point(gui_locx(vlay, 157), gui_locy(vlay, 157))
        gui158.Location = New Point(gui_locx(vlay, 158), gui_locy(vlay, 158))
        gui159.Location = New Point(gui_locx(vlay, 159), gui_locy(vlay, 159))
        gui160.Location = New Point(gui_locx(vlay, 160), gui_locy(vlay, 160))
        gui161.Location = New Point(gui_locx(vlay, 161), gui_locy(vlay, 161))
        ' Once this line has run, every slot except 132 to 150 holds its new position; only the
        ' shape lines below remain.
        gui162.Location = New Point(gui_locx(vlay, 162), gui_locy(vlay, 162))
        ' The Power Packs shapes 132 to 150 are not Windows Forms controls. Their Location is
        ' measured from the top-left corner of the ShapeContainer that holds them, so the
        ' coordinates stored in these slots use that container's origin, not the origin of the
        ' parent of the text fields and pictures.
        gui132.Location = New Point(gui_locx(vlay, 132), gui_locy(vlay, 132))
        ' A shape given the same stored numbers as a text field lines up with that field only if
        ' the shape container sits at the parent's origin, because the two sets of points are
        ' measured from different corners.
        gui133.Location = New Point(gui_locx(vlay, 133), gui_locy(vlay, 133))
        gui134.Location = New Point(gui_locx(vlay, 134), gui_locy(vlay, 134))
        gui135.Location = New Point(gui_locx(vlay, 135), gui_locy(vlay, 135))
        gui136.Location = New Point(gui_locx(vlay, 136), gui_locy(vlay, 136))
        gui137.Location = New Point(gui_locx(vlay, 137), gui_locy(vlay, 137))
        gui138.Location = New Point(gui_locx(vlay, 138), gui_locy(vlay, 138))
        gui139.Location = New Point(gui_locx(vlay, 139), gui_locy(vlay, 139))
        gui140.Location = New Point(gui_locx(vlay, 140), gui_locy(vlay, 140))
        gui141.Location = New Point(gui_locx(vlay, 141), gui_locy(vlay, 141))
        gui142.Location = New Point(gui_locx(vlay, 142), gui_locy(vlay, 142))
        gui143.Location = New Point(gui_locx(vlay, 143), gui_locy(vlay, 143))
        gui144.Location = New Point(gui_locx(vlay, 144), gui_locy(vlay, 144))
        gui145.Location = New Point(gui_locx(vlay, 145), gui_locy(vlay, 145))
        gui146.Location = New Point(gui_locx(vlay, 146), gui_locy(vlay, 146))
        gui147.Location = New Point(gui_locx(vlay, 147), gui_locy(vlay, 147))
        gui148.Location = New Point(gui_locx(vlay, 148), gui_locy(vlay, 148))
        gui149.Location = New Point(gui_locx(vlay, 149), gui_locy(vlay, 149))
        ' This is the last assignment; nothing after it repaints or refreshes the form explicitly,
        ' so redrawing is left to the normal Windows Forms paint cycle.
        gui150.Location = New Point(gui_locx(vlay, 150), gui_locy(vlay, 150))

    End Sub

End Class
