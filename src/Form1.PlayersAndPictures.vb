Imports System.Drawing.Drawing2D
Partial Public Class Form1

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scratch holder for a name's length in Set_APlayers and Set_Bplayers. It is only written when
    ''' the padding flag is 1, and after such a call it holds the length of the row 13 name.
    ''' </summary>
    Private bb As Integer

    ''' <summary>
    ''' gui155 and gui156 are filled by Set_JPG from gui_jpg columns 155 and 156 of the current
    ''' layout row, so each picture box's number is also its column in that table.
    ''' </summary>
    Friend WithEvents gui156 As System.Windows.Forms.PictureBox
    Friend WithEvents gui155 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' gui89 to gui94 show team A names for rows 1 to 6 (Set_APlayers), and gui82 to gui88 show
    ''' team B points for rows 7 to 13 (Set_Bpoints). All of them fall inside the 11 to 114 range
    ''' that Show_hide shows or hides when element 11 is edited.
    ''' </summary>
    Friend WithEvents gui94 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui93 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui92 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui91 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui90 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui89 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui88 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui87 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui86 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui85 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui84 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui83 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui82 As System.Windows.Forms.RichTextBox

    ''' <summary>
    ''' gui13 to gui22 carry team A player numbers for rows 3 to 12. gui95 to gui106 carry names:
    ''' team A rows 7 to 13, then team B rows 1 to 5. gui11 is the team A number for row 1.
    ''' </summary>
    Friend WithEvents gui22 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui21 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui20 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui19 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui18 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui17 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui16 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui15 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui14 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui13 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui106 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui105 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui104 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui103 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui102 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui101 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui100 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui99 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui98 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui97 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui96 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui95 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui11 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui81 As System.Windows.Forms.RichTextBox

    ''' <summary>
    ''' gui76 to gui80 show team B points for rows 1 to 5; row 6 is gui81 above.
    ''' </summary>
    Friend WithEvents gui80 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui79 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui78 As System.Windows.Forms.RichTextBox

    Friend WithEvents gui77 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui76 As System.Windows.Forms.RichTextBox

    ''' <summary>
    ''' Together with gui142 to gui146, these shapes take their frame width in Set_gui_rectangle.
    ''' Edit_xyz command 35 sends element numbers above 141 to Rectangle, which changes only that
    ''' width.
    ''' </summary>
    Friend WithEvents gui150 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents gui149 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents gui148 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents gui147 As Microsoft.VisualBasic.PowerPacks.RectangleShape

    ''' <summary>
    ''' gui124 to gui128 and gui130 and gui131 are caption cells for slots 6 to 10, 12 and 13 in
    ''' Set_gui_text, while gui63 to gui75 are team A points for rows 1 to 13.
    ''' </summary>
    Friend WithEvents gui124 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui125 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui126 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui127 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui128 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui130 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui63 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui64 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui65 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui66 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui67 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui68 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui69 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui70 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui71 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui72 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui73 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui74 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui75 As System.Windows.Forms.RichTextBox
    Friend WithEvents gui131 As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' gui159 to gui162 get images from gui_jpg columns 159 to 162 in Set_JPG. When Flags(vlay, 11)
    ''' is 1, Show_hide and Boarder set gui162's visibility and border together with elements 130
    ''' and 131.
    ''' </summary>
    Protected WithEvents gui159 As System.Windows.Forms.PictureBox
    Friend WithEvents gui160 As System.Windows.Forms.PictureBox
    Friend WithEvents gui161 As System.Windows.Forms.PictureBox
    Friend WithEvents gui162 As System.Windows.Forms.PictureBox


    ''' <summary>
    ''' Rows 1 to 10 are always filled. Rows 11 to 13 are blanked unless the player number passes
    ''' the check below.
    ''' </summary>
    Public Sub Set_AplayerNo()

        ' Rows 1 to 10 are copied with no test, so a number of "" or "0" in these rows is shown as
        ' it is. Team A numbers run from gui11 to gui23 in row order.
        Me.gui11.Text = APnumber(1)
        Me.gui12.Text = APnumber(2)
        Me.gui13.Text = APnumber(3)
        Me.gui14.Text = APnumber(4)
        Me.gui15.Text = APnumber(5)
        Me.gui16.Text = APnumber(6)
        Me.gui17.Text = APnumber(7)
        Me.gui18.Text = APnumber(8)
        Me.gui19.Text = APnumber(9)
        Me.gui20.Text = APnumber(10)
        ' This is a string comparison, not a numeric one. "", Nothing and "0" hide the row, while
        ' "5", "00" and "10" show it. A number starting with a character that sorts before "0",
        ' such as a space or "-", also hides it.
        If APnumber(11) > "0" Then
            ' Row 11 is gui21, and rows 12 and 13 go to gui22 and gui23. The same three-row test
            ' is repeated for names and points, so the rows stay in step.
            Me.gui21.Text = APnumber(11)
        Else
            Me.gui21.Text = ""
        End If
        If APnumber(12) > "0" Then
            Me.gui22.Text = APnumber(12)
        Else
            Me.gui22.Text = ""
        End If
        If APnumber(13) > "0" Then
            Me.gui23.Text = APnumber(13)
        Else
            Me.gui23.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Copies team A names into TeamAp and shows them. Rows 11 to 13 follow APnumber, not the name,
    ''' so a named player whose number is "" stays hidden.
    ''' </summary>
    Public Sub Set_APlayers()

        ' Set_Just reads the same flag, so after it changes both methods need to run. A value of 1
        ' pads here and keeps left-to-right, while 2 or more copies the name unpadded and turns on
        ' right-to-left.
        If Flags(vlay, 1) = 1 Then
            ' Pads each name to 12 characters so names line up on the right in a fixed-width font.
            ' For example, "Ann" (length 3) gets 9 spaces. A longer name gets none.
            For aa = 1 To 13
                bb = Len(TeamAPlayers(aa))
                ' dd is a class field shared with the serial-edit code. For a name longer than 12
                ' characters it goes negative, for example -3 for a 15-character name, which
                ' Math.Max turns into zero spaces.
                dd = 12 - bb
                TeamAp(aa) = Space(Math.Max(dd, 0)) + TeamAPlayers(aa)
            Next aa
        Else
            ' Flag values other than 1 copy names unchanged. Right alignment for values of 2 or
            ' more comes from Set_Just instead.
            For aa = 1 To 13
                TeamAp(aa) = TeamAPlayers(aa)
            Next aa
        End If
        ' TeamAp keeps entries for all 13 rows, padded or not, even when rows 11 to 13 are shown
        ' blank below. Only the display is cleared.
        Me.gui89.Text = TeamAp(1)
        Me.gui90.Text = TeamAp(2)
        Me.gui91.Text = TeamAp(3)
        Me.gui92.Text = TeamAp(4)
        Me.gui93.Text = TeamAp(5)
        Me.gui94.Text = TeamAp(6)
        Me.gui95.Text = TeamAp(7)
        Me.gui96.Text = TeamAp(8)
        Me.gui97.Text = TeamAp(9)
        Me.gui98.Text = TeamAp(10)
        ' Row visibility is keyed to the player number, the same way as in Set_AplayerNo and
        ' Set_APoints. This makes a row's number, name and points appear or vanish together.
        If APnumber(11) > "0" Then
            ' gui99 is the name cell for row 11. With APnumber(11) as "0" it is blanked even if
            ' TeamAp(11) holds a name, matching gui21 and gui73.
            Me.gui99.Text = TeamAp(11)
        Else
            Me.gui99.Text = ""
        End If
        If APnumber(12) > "0" Then
            Me.gui100.Text = TeamAp(12)
        Else
            Me.gui100.Text = ""
        End If
        If APnumber(13) > "0" Then
            Me.gui101.Text = TeamAp(13)
        Else
            Me.gui101.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Same as Set_APlayers, but for team B, driven by Flags(vlay, 2) and BPnumber.
    ''' </summary>
    Public Sub Set_Bplayers()


        ' Team B padding uses the same 12-character width as team A. Set_Just reads Flags(vlay, 2)
        ' as well, so names and their direction stay in step only if both methods run after the
        ' flag changes.
        If Flags(vlay, 2) = 1 Then
            For aa = 1 To 13
                bb = Len(TeamBPlayers(aa))
                dd = 12 - bb
                TeamBp(aa) = Space(Math.Max(dd, 0)) + TeamBPlayers(aa)
            Next aa
        Else
            For aa = 1 To 13
                TeamBp(aa) = TeamBPlayers(aa)
            Next aa
        End If

        ' Team B names fill gui102 to gui114 in row order, right after the team A block gui89 to
        ' gui101.
        Me.gui102.Text = TeamBp(1)
        Me.gui103.Text = TeamBp(2)
        Me.gui104.Text = TeamBp(3)
        Me.gui105.Text = TeamBp(4)
        Me.gui106.Text = TeamBp(5)
        Me.gui107.Text = TeamBp(6)
        Me.gui108.Text = TeamBp(7)
        Me.gui109.Text = TeamBp(8)
        Me.gui110.Text = TeamBp(9)
        Me.gui111.Text = TeamBp(10)
        If BPnumber(11) > "0" Then
            Me.gui112.Text = TeamBp(11)
        Else
            Me.gui112.Text = ""
        End If
        If BPnumber(12) > "0" Then
            Me.gui113.Text = TeamBp(12)
        Else
            Me.gui113.Text = ""
        End If
        If BPnumber(13) > "0" Then
            Me.gui114.Text = TeamBp(13)
        Else
            Me.gui114.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Points for rows 11 to 13 follow APnumber, so a point value in a hidden row is not displayed.
    ''' </summary>
    Public Sub Set_APoints()

        ' Team A points fill gui63 to gui75 in row order. Rows 1 to 10 show even an empty or zero
        ' value.
        Me.gui63.Text = APoints(1)
        Me.gui64.Text = APoints(2)
        Me.gui65.Text = APoints(3)
        Me.gui66.Text = APoints(4)
        Me.gui67.Text = APoints(5)
        Me.gui68.Text = APoints(6)
        Me.gui69.Text = APoints(7)
        Me.gui70.Text = APoints(8)
        Me.gui71.Text = APoints(9)
        Me.gui72.Text = APoints(10)
        If APnumber(11) > "0" Then
            Me.gui73.Text = APoints(11)
        Else
            Me.gui73.Text = ""
        End If
        If APnumber(12) > "0" Then
            Me.gui74.Text = APoints(12)
        Else
            Me.gui74.Text = ""
        End If
        If APnumber(13) > "0" Then
            Me.gui75.Text = APoints(13)
        Else
            Me.gui75.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Fills team B points into gui76 to gui88 from BPoints. Rows 11 to 13 are hidden with the same
    ''' string test on BPnumber that Set_Bplayers uses, so a team B row's name and points appear or
    ''' vanish together.
    ''' </summary>
    Public Sub Set_Bpoints()
        Me.gui76.Text = BPoints(1)
        Me.gui77.Text = BPoints(2)
        Me.gui78.Text = BPoints(3)
        Me.gui79.Text = BPoints(4)
        Me.gui80.Text = BPoints(5)
        Me.gui81.Text = BPoints(6)
        Me.gui82.Text = BPoints(7)
        Me.gui83.Text = BPoints(8)
        Me.gui84.Text = BPoints(9)
        Me.gui85.Text = BPoints(10)
        If BPnumber(11) > "0" Then
            Me.gui86.Text = BPoints(11)
        Else
            Me.gui86.Text = ""
        End If
        If BPnumber(12) > "0" Then
            Me.gui87.Text = BPoints(12)
        Else
            Me.gui87.Text = ""
        End If
        If BPnumber(13) > "0" Then
            Me.gui88.Text = BPoints(13)
        Else
            Me.gui88.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Only the name cells change alignment: gui89–gui101 for team A and gui102–gui114 for team B.
    ''' Numbers and points keep their own alignment. Flag values 0 and 1 give left-to-right.
    ''' </summary>
    Public Sub Set_Just()

        ' Each name cell reads the flag again, but the outcome is the same for all 13 cells of a
        ' team, since nothing in this method changes Flags. For example, a flag of 3 sets
        ' RightToLeft.Yes on every cell from gui89 to gui101.
        If Flags(vlay, 1) < 2 Then
            Me.gui89.RightToLeft = RightToLeft.No
        Else
            Me.gui89.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 1) < 2 Then
            Me.gui90.RightToLeft = RightToLeft.No
        Else
            Me.gui90.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 1) < 2 Then
            Me.gui91.RightToLeft = RightToLeft.No
        Else
            Me.gui91.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 1) < 2 Then
            Me.gui92.RightToLeft = RightToLeft.No
        Else
            Me.gui92.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 1) < 2 Then
            Me.gui93.RightToLeft = RightToLeft.No
        Else
            Me.gui93.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 1) < 2 Then
            Me.gui94.RightToLeft = RightToLeft.No
        Else
            Me.gui94.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 1) < 2 Then
            Me.gui95.RightToLeft = RightToLeft.No
        Else
            Me.gui95.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 1) < 2 Then
            Me.gui96.RightToLeft = RightToLeft.No
        Else
            Me.gui96.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 1) < 2 Then
            Me.gui97.RightToLeft = RightToLeft.No
        Else
            Me.gui97.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 1) < 2 Then
            Me.gui98.RightToLeft = RightToLeft.No
        Else
            Me.gui98.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 1) < 2 Then
            Me.gui99.RightToLeft = RightToLeft.No
        Else
            Me.gui99.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 1) < 2 Then
            Me.gui100.RightToLeft = RightToLeft.No
        Else
            Me.gui100.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 1) < 2 Then
            Me.gui101.RightToLeft = RightToLeft.No
        Else
            Me.gui101.RightToLeft = RightToLeft.Yes
        End If

        ' Team B uses its own flag, so the two teams can be aligned differently, such as team A
        ' left-to-right with flag 0 and team B right-to-left with flag 2.
        If Flags(vlay, 2) < 2 Then
            Me.gui102.RightToLeft = RightToLeft.No
        Else
            Me.gui102.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 2) < 2 Then
            Me.gui103.RightToLeft = RightToLeft.No
        Else
            Me.gui103.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 2) < 2 Then
            Me.gui104.RightToLeft = RightToLeft.No
        Else
            Me.gui104.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 2) < 2 Then
            Me.gui105.RightToLeft = RightToLeft.No
        Else
            Me.gui105.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 2) < 2 Then
            Me.gui106.RightToLeft = RightToLeft.No
        Else
            Me.gui106.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 2) < 2 Then
            Me.gui107.RightToLeft = RightToLeft.No
        Else
            Me.gui107.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 2) < 2 Then
            Me.gui108.RightToLeft = RightToLeft.No
        Else
            Me.gui108.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 2) < 2 Then
            Me.gui109.RightToLeft = RightToLeft.No
        Else
            Me.gui109.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 2) < 2 Then
            Me.gui110.RightToLeft = RightToLeft.No
        Else
            Me.gui110.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 2) < 2 Then
            Me.gui111.RightToLeft = RightToLeft.No
        Else
            Me.gui111.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 2) < 2 Then
            Me.gui112.RightToLeft = RightToLeft.No
        Else
            Me.gui112.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 2) < 2 Then
            Me.gui113.RightToLeft = RightToLeft.No
        Else
            Me.gui113.RightToLeft = RightToLeft.Yes
        End If
        If Flags(vlay, 2) < 2 Then
            Me.gui114.RightToLeft = RightToLeft.No
        Else
            Me.gui114.RightToLeft = RightToLeft.Yes
        End If

    End Sub

    ''' <summary>
    ''' Loads each picture whose path is not empty. An empty path leaves the current image in place
    ''' rather than clearing it.
    ''' </summary>
    Public Sub Set_JPG()
        ' Any failure, such as a missing file or an unreadable image, skips only that picture and
        ' moves on to the next. The control keeps whatever image it had.
        On Error Resume Next
        ' Bitmap.FromFile keeps the file open for as long as the image is alive, so the file
        ' cannot be replaced on disk until the image is disposed.
        If gui_jpg(vlay, 151) > "" Then Me.gui151.Image = Bitmap.FromFile(gui_jpg(vlay, 151))
        ' gui_jpg is read at the picture box's own number, so each layout row needs columns 151 to
        ' 162.
        If gui_jpg(vlay, 152) > "" Then Me.gui152.Image = Bitmap.FromFile(gui_jpg(vlay, 152))
        If gui_jpg(vlay, 153) > "" Then Me.gui153.Image = Bitmap.FromFile(gui_jpg(vlay, 153))
        If gui_jpg(vlay, 154) > "" Then Me.gui154.Image = Bitmap.FromFile(gui_jpg(vlay, 154))
        If gui_jpg(vlay, 155) > "" Then Me.gui155.Image = Bitmap.FromFile(gui_jpg(vlay, 155))

        If gui_jpg(vlay, 156) > "" Then Me.gui156.Image = Bitmap.FromFile(gui_jpg(vlay, 156))
        If gui_jpg(vlay, 157) > "" Then Me.gui157.Image = Bitmap.FromFile(gui_jpg(vlay, 157))
        If gui_jpg(vlay, 158) > "" Then Me.gui158.Image = Bitmap.FromFile(gui_jpg(vlay, 158))
        If gui_jpg(vlay, 159) > "" Then Me.gui159.Image = Bitmap.FromFile(gui_jpg(vlay, 159))
        If gui_jpg(vlay, 160) > "" Then Me.gui160.Image = Bitmap.FromFile(gui_jpg(vlay, 160))
        If gui_jpg(vlay, 161) > "" Then Me.gui161.Image = Bitmap.FromFile(gui_jpg(vlay, 161))
        If gui_jpg(vlay, 162) > "" Then Me.gui162.Image = Bitmap.FromFile(gui_jpg(vlay, 162))
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Caption slots 0 to 13 map to gui118–gui131 in order, so gui_showtext needs 14 columns per
    ''' layout.
    ''' </summary>
    Public Sub Set_gui_text()

        ' gui118 and gui119 are the two captions that Show_hide also sets whenever element 11 is
        ' edited, together with cells 11 to 114.
        Me.gui118.Text = gui_showtext(vlay, 0)
        Me.gui119.Text = gui_showtext(vlay, 1)
        Me.gui120.Text = gui_showtext(vlay, 2)
        Me.gui121.Text = gui_showtext(vlay, 3)
        Me.gui122.Text = gui_showtext(vlay, 4)
        Me.gui123.Text = gui_showtext(vlay, 5)
        Me.gui124.Text = gui_showtext(vlay, 6)
        Me.gui125.Text = gui_showtext(vlay, 7)
        Me.gui126.Text = gui_showtext(vlay, 8)
        Me.gui127.Text = gui_showtext(vlay, 9)
        Me.gui128.Text = gui_showtext(vlay, 10)
        Me.gui129.Text = gui_showtext(vlay, 11)
        Me.gui130.Text = gui_showtext(vlay, 12)
        ' Slot 13 is the last one. Every slot is copied whether or not its cell is visible, since
        ' this method does not look at gui_vis.
        Me.gui131.Text = gui_showtext(vlay, 13)
    End Sub
    ''' <summary>
    ''' Frame widths come from the layout row, indexed by each shape's own number.
    ''' </summary>
    Public Sub Set_gui_rectangle()

        ' Widths reach gui_recthick through Rectangle and Boarder, which step a value by one or
        ' copy val3 directly. This method only pushes the stored values onto the shapes, so it
        ' must run after a change for the change to show.
        gui142.BorderWidth = gui_recthick(vlay, 142)
        gui143.BorderWidth = gui_recthick(vlay, 143)
        gui144.BorderWidth = gui_recthick(vlay, 144)
        gui145.BorderWidth = gui_recthick(vlay, 145)
        gui146.BorderWidth = gui_recthick(vlay, 146)
        gui147.BorderWidth = gui_recthick(vlay, 147)
        gui148.BorderWidth = gui_recthick(vlay, 148)
        gui149.BorderWidth = gui_recthick(vlay, 149)
        gui150.BorderWidth = gui_recthick(vlay, 150)
    End Sub
    Public Sub Boarders11()

    End Sub

End Class
