Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets Visible on every element, columns 1 through 162, from row vlay. Whatever the previous
    ''' layer showed is fully overwritten, and a second call with the same vlay changes nothing.
    ''' Each block is equivalent to guiN.Visible = gui_vis(vlay, N). It touches controls, so it must
    ''' run on the thread that created the form. Blocks run in ascending column order. If one
    ''' throws, for example because a field is still Nothing, elements before it already show the
    ''' new layer and elements after it keep the old one.
    ''' </summary>
    Public Sub Set_gui_vis()

        ' Column 0 is skipped, so the first column read is 1. If gui_vis is Nothing or vlay is
        ' outside its first dimension, the exception is raised here, while the screen still shows
        ' the previous layer. A control raises VisibleChanged only when its value actually
        ' changes. Any such handler therefore runs in the middle of this method, while later
        ' elements still show the old layer.
        If gui_vis(vlay, 1) = True Then
            ' Before the form is shown, reading Visible back returns False even for elements set
            ' True here. The table, not the property, holds the intended state.
            Me.gui1.Visible = True
        Else
            ' Any cell that does not compare equal to True lands here, so gui1 is hidden whatever
            ' the previous layer did. Example: switching from a row with True in column 1 to a row
            ' with False in column 1 hides gui1 on this line.
            Me.gui1.Visible = False
        End If

        ' vlay is read again in every block, not once at the top. If code run during the gui1
        ' assignment changes vlay, gui1 keeps the value from the old row while this block and
        ' every later one read the new row.
        If gui_vis(vlay, 2) = True Then
            Me.gui2.Visible = True
        Else
            ' Each column N drives only the element numbered N. Changing one cell of a row
            ' therefore affects exactly one element on the next call, and the other 161 follow the
            ' row as before.
            Me.gui2.Visible = False
        End If

        If gui_vis(vlay, 3) = True Then
            Me.gui3.Visible = True
        Else
            Me.gui3.Visible = False
        End If

        ' Example: a row that is True only in columns 1 to 4 shows gui1, gui2, gui3 and gui4 and
        ' hides the remaining 158 elements. Each of those 158 blocks takes its Else branch, and
        ' 162 minus 4 is 158.
        If gui_vis(vlay, 4) = True Then
            Me.gui4.Visible = True
        Else
            Me.gui4.Visible = False
        End If

        If gui_vis(vlay, 5) = True Then
            Me.gui5.Visible = True
        Else
            Me.gui5.Visible = False
        End If

        ' Only one row is used per call and rows are never merged. An element meant to appear on
        ' two layers needs True in its column in both rows, because a True in any other row has no
        ' effect on this call.
        If gui_vis(vlay, 6) = True Then
            Me.gui6.Visible = True
        Else
            Me.gui6.Visible = False
        End If

        If gui_vis(vlay, 7) = True Then
            Me.gui7.Visible = True
        Else
            Me.gui7.Visible = False
        End If

        If gui_vis(vlay, 8) = True Then
            Me.gui8.Visible = True
        Else
            Me.gui8.Visible = False
        End If

        If gui_vis(vlay, 9) = True Then
            Me.gui9.Visible = True
        Else
            Me.gui9.Visible = False
        End If

        ' Setting Visible to True does not by itself put gui10 on screen if a container holding it
        ' is hidden. Windows Forms draws a control only when its parents are visible too, so the
        ' table value and what the user sees can differ.
        If gui_vis(vlay, 10) = True Then
            Me.gui10.Visible = True
        Else
            Me.gui10.Visible = False
        End If

        If gui_vis(vlay, 11) = True Then
            Me.gui11.Visible = True
        Else
            Me.gui11.Visible = False
        End If

        If gui_vis(vlay, 12) = True Then
            Me.gui12.Visible = True
        Else
            Me.gui12.Visible = False
        End If

        If gui_vis(vlay, 13) = True Then
            Me.gui13.Visible = True
        Else
            Me.gui13.Visible = False
        End If

        ' Hiding an element only stops it being drawn and receiving input; its other properties
        ' stay as they were. Showing it again on a later layer brings back the same contents and
        ' position.
        If gui_vis(vlay, 14) = True Then
            Me.gui14.Visible = True
        Else
            Me.gui14.Visible = False
        End If

        If gui_vis(vlay, 15) = True Then
            Me.gui15.Visible = True
        Else
            Me.gui15.Visible = False
        End If

        If gui_vis(vlay, 16) = True Then
            Me.gui16.Visible = True
        Else
            Me.gui16.Visible = False
        End If

        If gui_vis(vlay, 17) = True Then
            Me.gui17.Visible = True
        Else
            Me.gui17.Visible = False
        End If

        If gui_vis(vlay, 18) = True Then
            Me.gui18.Visible = True
        Else
            Me.gui18.Visible = False
        End If

        If gui_vis(vlay, 19) = True Then
            Me.gui19.Visible = True
        Else
            Me.gui19.Visible = False
        End If

        If gui_vis(vlay, 20) = True Then
            Me.gui20.Visible = True
        Else
            Me.gui20.Visible = False
        End If
        ' The blocks do not depend on one another. Their order matters only for which elements
        ' have already switched when something runs mid-call or an exception is raised.
        If gui_vis(vlay, 21) = True Then
            Me.gui21.Visible = True
        Else
            Me.gui21.Visible = False
        End If

        If gui_vis(vlay, 22) = True Then
            Me.gui22.Visible = True
        Else
            Me.gui22.Visible = False
        End If

        If gui_vis(vlay, 23) = True Then
            Me.gui23.Visible = True
        Else
            Me.gui23.Visible = False
        End If

        If gui_vis(vlay, 24) = True Then
            Me.gui24.Visible = True
        Else
            Me.gui24.Visible = False
        End If

        If gui_vis(vlay, 25) = True Then
            Me.gui25.Visible = True
        Else
            Me.gui25.Visible = False
        End If

        If gui_vis(vlay, 26) = True Then
            Me.gui26.Visible = True
        Else
            Me.gui26.Visible = False
        End If

        If gui_vis(vlay, 27) = True Then
            Me.gui27.Visible = True
        Else
            Me.gui27.Visible = False
        End If

        If gui_vis(vlay, 28) = True Then
            Me.gui28.Visible = True
        Else
            Me.gui28.Visible = False
        End If

        If gui_vis(vlay, 29) = True Then
            Me.gui29.Visible = True
        Else
            Me.gui29.Visible = False
        End If

        ' A row that is False everywhere hides all 162 elements, and a row that is True everywhere
        ' shows all of them. No element in the range 1 to 162 is left out of a call that
        ' completes.
        If gui_vis(vlay, 30) = True Then
            Me.gui30.Visible = True
        Else
            Me.gui30.Visible = False
        End If

        If gui_vis(vlay, 31) = True Then
            Me.gui31.Visible = True
        Else
            Me.gui31.Visible = False
        End If

        If gui_vis(vlay, 32) = True Then
            Me.gui32.Visible = True
        Else
            Me.gui32.Visible = False
        End If

        If gui_vis(vlay, 33) = True Then
            Me.gui33.Visible = True
        Else
            Me.gui33.Visible = False
        End If

        If gui_vis(vlay, 34) = True Then
            ' gui34 receives a literal True or False, not the cell itself. The cell only selects a
            ' branch, so the property always gets one of the two Boolean constants.
            Me.gui34.Visible = True

        Else
            Me.gui34.Visible = False
        End If

        If gui_vis(vlay, 35) = True Then
            Me.gui35.Visible = True
        Else
            Me.gui35.Visible = False
        End If

        If gui_vis(vlay, 36) = True Then
            Me.gui36.Visible = True
        Else
            Me.gui36.Visible = False
        End If

        If gui_vis(vlay, 37) = True Then
            Me.gui37.Visible = True
        Else
            Me.gui37.Visible = False
        End If

        If gui_vis(vlay, 38) = True Then
            Me.gui38.Visible = True
        Else
            Me.gui38.Visible = False
        End If

        If gui_vis(vlay, 39) = True Then
            Me.gui39.Visible = True
        Else
            Me.gui39.Visible = False
        End If

        ' The form's own Visible is never set here. If this runs while the form is hidden, it only
        ' prepares the elements, and they appear according to the row once the form is shown.
        If gui_vis(vlay, 40) = True Then
            Me.gui40.Visible = True
        Else
            Me.gui40.Visible = False
        End If

        If gui_vis(vlay, 41) = True Then
            Me.gui41.Visible = True
        Else
            Me.gui41.Visible = False
        End If

        If gui_vis(vlay, 42) = True Then
            Me.gui42.Visible = True
        Else
            Me.gui42.Visible = False
        End If

        If gui_vis(vlay, 43) = True Then
            Me.gui43.Visible = True
        Else
            Me.gui43.Visible = False
        End If

        If gui_vis(vlay, 44) = True Then
            Me.gui44.Visible = True
        Else
            Me.gui44.Visible = False
        End If

        If gui_vis(vlay, 45) = True Then
            Me.gui45.Visible = True
        Else
            Me.gui45.Visible = False
        End If


        ' This method reads vlay only while it runs. Changing vlay alone alters no element here;
        ' the elements follow the new row only from the next call of this method.
        If gui_vis(vlay, 46) = True Then
            Me.gui46.Visible = True
        Else
            Me.gui46.Visible = False
        End If


        If gui_vis(vlay, 47) = True Then
            Me.gui47.Visible = True
        Else
            Me.gui47.Visible = False
        End If


        If gui_vis(vlay, 48) = True Then
            Me.gui48.Visible = True
        Else
            Me.gui48.Visible = False
        End If


        If gui_vis(vlay, 49) = True Then
            Me.gui49.Visible = True
        Else
            Me.gui49.Visible = False
        End If

        If gui_vis(vlay, 50) = True Then
            Me.gui50.Visible = True
        Else
            Me.gui50.Visible = False
        End If

        If gui_vis(vlay, 51) = True Then
            Me.gui51.Visible = True
        Else
            Me.gui51.Visible = False
        End If

        If gui_vis(vlay, 52) = True Then
            Me.gui52.Visible = True

        Else
            Me.gui52.Visible = False
        End If

        If gui_vis(vlay, 53) = True Then
            Me.gui53.Visible = True
        Else
            ' Example of a partial switch: if reading column 53 raised an exception, gui1 to gui52
            ' would show the new row and gui53 to gui162 the old one, which is 52 and 110
            ' elements.
            Me.gui53.Visible = False
        End If

        If gui_vis(vlay, 54) = True Then
            Me.gui54.Visible = True
        Else
            Me.gui54.Visible = False
        End If

        If gui_vis(vlay, 55) = True Then
            Me.gui55.Visible = True
        Else
            Me.gui55.Visible = False
        End If

        If gui_vis(vlay, 56) = True Then
            Me.gui56.Visible = True

        Else
            Me.gui56.Visible = False
        End If

        If gui_vis(vlay, 57) = True Then
            Me.gui57.Visible = True
        Else
            Me.gui57.Visible = False
        End If

        If gui_vis(vlay, 58) = True Then
            Me.gui58.Visible = True
        Else
            Me.gui58.Visible = False
        End If
        ' Column 59 is paired with gui59 only by this block. Pointing the block at a different
        ' field would make that element follow column 59 in every row.
        If gui_vis(vlay, 59) = True Then
            Me.gui59.Visible = True
        Else
            Me.gui59.Visible = False
        End If

        If gui_vis(vlay, 60) = True Then
            Me.gui60.Visible = True
        Else
            Me.gui60.Visible = False
        End If

        If gui_vis(vlay, 61) = True Then
            Me.gui61.Visible = True
        Else
            Me.gui61.Visible = False
        End If

        If gui_vis(vlay, 62) = True Then
            Me.gui62.Visible = True
        Else
            Me.gui62.Visible = False
        End If

        If gui_vis(vlay, 63) = True Then
            Me.gui63.Visible = True
        Else
            Me.gui63.Visible = False
        End If

        If gui_vis(vlay, 64) = True Then
            Me.gui64.Visible = True
        Else
            Me.gui64.Visible = False
        End If

        If gui_vis(vlay, 65) = True Then
            Me.gui65.Visible = True
        Else
            Me.gui65.Visible = False
        End If

        If gui_vis(vlay, 66) = True Then
            Me.gui66.Visible = True
        Else
            Me.gui66.Visible = False
        End If

        If gui_vis(vlay, 67) = True Then
            Me.gui67.Visible = True
        Else
            Me.gui67.Visible = False
        End If

        If gui_vis(vlay, 68) = True Then
            Me.gui68.Visible = True
        Else
            Me.gui68.Visible = False
        End If

        If gui_vis(vlay, 69) = True Then
            Me.gui69.Visible = True
        Else
            Me.gui69.Visible = False
        End If

        ' A call that completes makes exactly 162 table reads and 162 property assignments, one of
        ' each per block. The count does not depend on how many cells differ from the previous
        ' layer.
        If gui_vis(vlay, 70) = True Then
            Me.gui70.Visible = True
        Else
            Me.gui70.Visible = False
        End If

        If gui_vis(vlay, 71) = True Then
            Me.gui71.Visible = True
        Else
            Me.gui71.Visible = False
        End If

        If gui_vis(vlay, 72) = True Then
            Me.gui72.Visible = True
        Else
            Me.gui72.Visible = False
        End If

        If gui_vis(vlay, 73) = True Then
            Me.gui73.Visible = True
        Else
            Me.gui73.Visible = False
        End If

        If gui_vis(vlay, 74) = True Then
            Me.gui74.Visible = True
        Else
            Me.gui74.Visible = False
        End If

        If gui_vis(vlay, 75) = True Then
            Me.gui75.Visible = True
        Else
            Me.gui75.Visible = False
        End If

        If gui_vis(vlay, 76) = True Then
            Me.gui76.Visible = True
        Else
            Me.gui76.Visible = False
        End If

        If gui_vis(vlay, 77) = True Then
            Me.gui77.Visible = True
        Else
            Me.gui77.Visible = False
        End If

        If gui_vis(vlay, 78) = True Then
            Me.gui78.Visible = True
        Else
            Me.gui78.Visible = False
        End If

        If gui_vis(vlay, 79) = True Then
            Me.gui79.Visible = True
        Else
            Me.gui79.Visible = False
        End If

        If gui_vis(vlay, 80) = True Then
            Me.gui80.Visible = True
        Else
            Me.gui80.Visible = False
        End If

        If gui_vis(vlay, 81) = True Then
            Me.gui81.Visible = True
        Else
            Me.gui81.Visible = False
        End If

        If gui_vis(vlay, 82) = True Then
            Me.gui82.Visible = True

        Else
            Me.gui82.Visible = False
        End If

        If gui_vis(vlay, 83) = True Then
            Me.gui83.Visible = True
        Else
            Me.gui83.Visible = False
        End If

        If gui_vis(vlay, 84) = True Then
            Me.gui84.Visible = True
        Else
            Me.gui84.Visible = False
        End If

        If gui_vis(vlay, 85) = True Then
            Me.gui85.Visible = True
        Else
            Me.gui85.Visible = False
        End If

        If gui_vis(vlay, 86) = True Then
            Me.gui86.Visible = True
        Else
            Me.gui86.Visible = False
        End If

        If gui_vis(vlay, 87) = True Then
            Me.gui87.Visible = True
        Else
            Me.gui87.Visible = False
        End If

        If gui_vis(vlay, 88) = True Then
            Me.gui88.Visible = True
        Else
            Me.gui88.Visible = False
        End If

        If gui_vis(vlay, 89) = True Then
            Me.gui89.Visible = True
        Else
            Me.gui89.Visible = False
        End If

        If gui_vis(vlay, 90) = True Then
            Me.gui90.Visible = True
        Else
            Me.gui90.Visible = False
        End If

        If gui_vis(vlay, 91) = True Then
            Me.gui91.Visible = True
        Else
            Me.gui91.Visible = False
        End If

        If gui_vis(vlay, 92) = True Then
            Me.gui92.Visible = True
        Else
            Me.gui92.Visible = False
        End If

        If gui_vis(vlay, 93) = True Then
            Me.gui93.Visible = True
        Else
            Me.gui93.Visible = False
        End If


        If gui_vis(vlay, 94) = True Then
            Me.gui94.Visible = True
        Else
            Me.gui94.Visible = False
        End If


        If gui_vis(vlay, 95) = True Then
            Me.gui95.Visible = True
        Else
            Me.gui95.Visible = False
        End If


        If gui_vis(vlay, 96) = True Then
            Me.gui96.Visible = True
        Else
            Me.gui96.Visible = False
        End If


        If gui_vis(vlay, 97) = True Then
            Me.gui97.Visible = True
        Else
            Me.gui97.Visible = False
        End If

        If gui_vis(vlay, 98) = True Then
            Me.gui98.Visible = True
        Else
            Me.gui98.Visible = False
        End If

        If gui_vis(vlay, 99) = True Then
            Me.gui99.Visible = True
        Else
            Me.gui99.Visible = False
        End If

        ' From column 100 on the numbers have three digits, but the rule is the same: gui100 reads
        ' column 100, not column 10 or 0.
        If gui_vis(vlay, 100) = True Then
            Me.gui100.Visible = True
        Else
            Me.gui100.Visible = False
        End If

        If gui_vis(vlay, 101) = True Then
            Me.gui101.Visible = True
        Else
            Me.gui101.Visible = False
        End If

        If gui_vis(vlay, 102) = True Then
            Me.gui102.Visible = True
        Else
            Me.gui102.Visible = False
        End If

        If gui_vis(vlay, 103) = True Then
            Me.gui103.Visible = True
        Else
            Me.gui103.Visible = False
        End If

        If gui_vis(vlay, 104) = True Then
            Me.gui104.Visible = True
        Else
            Me.gui104.Visible = False
        End If

        If gui_vis(vlay, 105) = True Then
            Me.gui105.Visible = True
        Else
            Me.gui105.Visible = False
        End If

        If gui_vis(vlay, 106) = True Then
            Me.gui106.Visible = True
        Else
            Me.gui106.Visible = False
        End If

        If gui_vis(vlay, 107) = True Then
            Me.gui107.Visible = True
        Else
            Me.gui107.Visible = False
        End If

        If gui_vis(vlay, 108) = True Then
            Me.gui108.Visible = True
        Else
            Me.gui108.Visible = False
        End If

        If gui_vis(vlay, 109) = True Then
            Me.gui109.Visible = True
        Else
            Me.gui109.Visible = False
        End If

        If gui_vis(vlay, 110) = True Then
            Me.gui110.Visible = True
        Else
            Me.gui110.Visible = False
        End If

        If gui_vis(vlay, 111) = True Then
            Me.gui111.Visible = True
        Else
            Me.gui111.Visible = False
        End If

        If gui_vis(vlay, 112) = True Then
            Me.gui112.Visible = True
        Else
            Me.gui112.Visible = False
        End If

        If gui_vis(vlay, 113) = True Then
            Me.gui113.Visible = True
        Else
            Me.gui113.Visible = False
        End If
        ' Writing both states for every element means this method cannot show a few elements while
        ' leaving the rest as they are. Every element whose column is not True in the row ends up
        ' hidden.
        If gui_vis(vlay, 114) = True Then
            Me.gui114.Visible = True
        Else
            Me.gui114.Visible = False
        End If

        If gui_vis(vlay, 115) = True Then
            Me.gui115.Visible = True
        Else
            Me.gui115.Visible = False
        End If

        If gui_vis(vlay, 116) = True Then
            Me.gui116.Visible = True
        Else
            Me.gui116.Visible = False
        End If

        If gui_vis(vlay, 117) = True Then
            Me.gui117.Visible = True
        Else
            Me.gui117.Visible = False
        End If

        If gui_vis(vlay, 118) = True Then
            Me.gui118.Visible = True
        Else
            Me.gui118.Visible = False
        End If

        If gui_vis(vlay, 119) = True Then
            Me.gui119.Visible = True
        Else
            Me.gui119.Visible = False
        End If

        If gui_vis(vlay, 120) = True Then
            Me.gui120.Visible = True
        Else
            Me.gui120.Visible = False
        End If

        If gui_vis(vlay, 121) = True Then
            Me.gui121.Visible = True
        Else
            Me.gui121.Visible = False
        End If

        If gui_vis(vlay, 122) = True Then
            Me.gui122.Visible = True
        Else
            ' Two rows can differ in a single column. Switching between them then changes one
            ' element on screen, even though all 162 assignments still run.
            Me.gui122.Visible = False
        End If

        If gui_vis(vlay, 123) = True Then
            Me.gui123.Visible = True
        Else
            Me.gui123.Visible = False
        End If

        If gui_vis(vlay, 124) = True Then
            Me.gui124.Visible = True
        Else
            Me.gui124.Visible = False
        End If

        If gui_vis(vlay, 125) = True Then
            Me.gui125.Visible = True
        Else
            Me.gui125.Visible = False
        End If

        If gui_vis(vlay, 126) = True Then
            Me.gui126.Visible = True
        Else
            Me.gui126.Visible = False
        End If

        If gui_vis(vlay, 127) = True Then
            Me.gui127.Visible = True
        Else
            Me.gui127.Visible = False
        End If

        If gui_vis(vlay, 128) = True Then
            Me.gui128.Visible = True
        Else
            Me.gui128.Visible = False
        End If

        If gui_vis(vlay, 129) = True Then
            Me.gui129.Visible = True
        Else
            Me.gui129.Visible = False
        End If

        If gui_vis(vlay, 130) = True Then
            Me.gui130.Visible = True
        Else
            Me.gui130.Visible = False
        End If


        ' Column 131 is the last RichTextBox; the shapes start at the next column.
        If gui_vis(vlay, 131) = True Then
            ' gui131 is handled exactly like the controls before it. The change of element kind at
            ' the next column does not change how a column is read or applied.
            Me.gui131.Visible = True
        Else
            Me.gui131.Visible = False
        End If


        ' From this column on, the elements are PowerPacks shapes rather than Windows Forms
        ' controls. Columns 132 to 141 are OvalShape. They follow the same rule: True in the table
        ' shows the shape and False hides it.
        If gui_vis(vlay, 132) = True Then
            ' A True cell sets only the shape's own Visible. Whether the shape is drawn also
            ' depends on the container that holds it being visible.
            Me.gui132.Visible = True
        Else
            Me.gui132.Visible = False
        End If

        If gui_vis(vlay, 133) = True Then
            Me.gui133.Visible = True
        Else
            Me.gui133.Visible = False
        End If

        If gui_vis(vlay, 134) = True Then
            Me.gui134.Visible = True
        Else
            Me.gui134.Visible = False
        End If
        If gui_vis(vlay, 135) = True Then
            Me.gui135.Visible = True
        Else
            Me.gui135.Visible = False
        End If

        If gui_vis(vlay, 136) = True Then
            Me.gui136.Visible = True
        Else
            Me.gui136.Visible = False
        End If

        ' Example for the ten oval columns 132 to 141: a row that is True only in columns 132 and
        ' 133 among them shows two of these shapes and hides the other eight.
        If gui_vis(vlay, 137) = True Then
            Me.gui137.Visible = True
        Else
            Me.gui137.Visible = False
        End If

        If gui_vis(vlay, 138) = True Then
            Me.gui138.Visible = True
        Else
            Me.gui138.Visible = False
        End If

        If gui_vis(vlay, 139) = True Then
            Me.gui139.Visible = True
        Else
            Me.gui139.Visible = False
        End If

        If gui_vis(vlay, 140) = True Then
            Me.gui140.Visible = True
        Else
            Me.gui140.Visible = False
        End If

        If gui_vis(vlay, 141) = True Then
            Me.gui141.Visible = True
        Else
            Me.gui141.Visible = False
        End If

        ' Columns 142 to 150 are RectangleShape. They are declared in the order 144, 143, 142,
        ' 146, 145, 150, 149, 148, 147, but the table column always matches the number in the
        ' name.
        If gui_vis(vlay, 142) = True Then
            Me.gui142.Visible = True
        Else
            Me.gui142.Visible = False
        End If

        If gui_vis(vlay, 143) = True Then
            Me.gui143.Visible = True
        Else
            Me.gui143.Visible = False
        End If

        If gui_vis(vlay, 144) = True Then
            Me.gui144.Visible = True
        Else
            Me.gui144.Visible = False
        End If

        If gui_vis(vlay, 145) = True Then
            Me.gui145.Visible = True
        Else
            Me.gui145.Visible = False
        End If

        If gui_vis(vlay, 146) = True Then
            Me.gui146.Visible = True
        Else
            Me.gui146.Visible = False
        End If

        If gui_vis(vlay, 147) = True Then
            Me.gui147.Visible = True
        Else
            Me.gui147.Visible = False
        End If

        If gui_vis(vlay, 148) = True Then
            Me.gui148.Visible = True
        Else
            Me.gui148.Visible = False
        End If

        If gui_vis(vlay, 149) = True Then
            Me.gui149.Visible = True
        Else
            Me.gui149.Visible = False
        End If

        ' A row with False in every column from 132 to 150 hides all 19 shapes at once, since 150
        ' minus 132 plus 1 is 19.
        If gui_vis(vlay, 150) = True Then
            Me.gui150.Visible = True
        Else
            Me.gui150.Visible = False
        End If

        ' Columns 151 to 162 are PictureBox. gui151 is Private rather than Friend, so other
        ' classes in the assembly cannot reach it. This method is in the same class, so the
        ' difference does not affect it here.
        If gui_vis(vlay, 151) = True Then
            ' Columns 151 to 162 are 12 elements. A row that is True only in these columns shows
            ' those 12 and hides the other 150.
            Me.gui151.Visible = True
        Else
            Me.gui151.Visible = False
        End If

        If gui_vis(vlay, 152) = True Then
            Me.gui152.Visible = True
        Else
            Me.gui152.Visible = False
        End If

        If gui_vis(vlay, 153) = True Then
            Me.gui153.Visible = True
        Else
            Me.gui153.Visible = False
        End If

        If gui_vis(vlay, 154) = True Then
            Me.gui154.Visible = True
        Else
            Me.gui154.Visible = False
        End If

        If gui_vis(vlay, 155) = True Then
            Me.gui155.Visible = True
        Else
            Me.gui155.Visible = False
        End If

        If gui_vis(vlay, 156) = True Then
            Me.gui156.Visible = True
        Else
            Me.gui156.Visible = False
        End If

        If gui_vis(vlay, 157) = True Then
            Me.gui157.Visible = True
        Else
            Me.gui157.Visible = False
        End If

        ' If two rows both hold True in column 158, switching between them leaves gui158 shown.
        ' The value is the same before and after, so the element does not change on screen.
        If gui_vis(vlay, 158) = True Then
            Me.gui158.Visible = True
        Else
            Me.gui158.Visible = False
        End If

        ' gui159 is Protected, so a derived form can change its Visible directly. The next call of
        ' this method resets it from the table.
        If gui_vis(vlay, 159) = True Then
            Me.gui159.Visible = True
        Else
            Me.gui159.Visible = False
        End If

        If gui_vis(vlay, 160) = True Then
            Me.gui160.Visible = True
        Else
            Me.gui160.Visible = False
        End If

        If gui_vis(vlay, 161) = True Then
            Me.gui161.Visible = True
        Else
            Me.gui161.Visible = False
        End If

        ' Column 162 is the highest one read, so the second upper bound of gui_vis must be at
        ' least 162. If it is 161, this line throws IndexOutOfRangeException after every other
        ' element has already switched to the new layer.
        If gui_vis(vlay, 162) = True Then
            Me.gui162.Visible = True
        Else
            ' After this block every element from gui1 to gui162 has been set from the same row,
            ' provided vlay did not change during the call. The method returns nothing and sets
            ' nothing except these Visible values.
            Me.gui162.Visible = False
        End If


    End Sub
End Class
