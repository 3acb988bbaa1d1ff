Partial Public Class Form1
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Applies the stored frame settings to the numbered panels for whatever value vlay holds when
    ''' this runs. Panel guiN always follows the entry gui_boarder(vlay, N) with the same N, so a
    ''' new panel needs its own block with a matching index on both sides. The method assigns
    ''' control properties, so it has to run on the thread that owns the form's controls; a worker
    ''' thread would need Invoke.
    ''' </summary>
    Public Sub Set_gui_boarder()


        ' Every block sets the border in both branches rather than only when the setting is on.
        ' That matters when this runs again after vlay changes, because a panel framed under the
        ' previous value loses its frame instead of keeping a stale one. For example, with vlay at
        ' 2 and gui_boarder(2, 1) True, gui1 gets FixedSingle. If vlay later becomes 3 and
        ' gui_boarder(3, 1) is False, the same block sets gui1 back to None. Only a value equal to
        ' True draws the frame, and anything else takes the Else branch and clears it.
        If gui_boarder(vlay, 1) = True Then
            ' FixedSingle gives the control a single-line frame. One call reads one row of
            ' settings, chosen by vlay as the first subscript. It walks the second subscript
            ' upward, columns 1 through 131 and then 151 through 162, and each column decides
            ' exactly one panel.
            gui1.BorderStyle = BorderStyle.FixedSingle
        Else
            ' None removes the frame entirely. The Else branch can only write None, so this method
            ' never leaves a Fixed3D style on gui1, even if the designer or other code gave it
            ' one. After any completed call, gui1 holds exactly one of these two values.
            gui1.BorderStyle = BorderStyle.None
        End If

        ' The blocks are independent of each other: each reads one setting and writes one panel.
        ' Their order has no effect, and moving or removing one block leaves the other panels
        ' unchanged.
        If gui_boarder(vlay, 2) = True Then
            ' Writing the style on every call means nothing has to remember which panels were
            ' framed before. The selected row alone decides the result, so calling the method
            ' twice with the same vlay and the same settings gives the same borders both times.
            gui2.BorderStyle = BorderStyle.FixedSingle
        Else
            gui2.BorderStyle = BorderStyle.None
        End If

        ' vlay is read again in every condition rather than copied once at the top. All blocks use
        ' the same row only as long as vlay keeps its value for the whole call.
        If gui_boarder(vlay, 3) = True Then
            gui3.BorderStyle = BorderStyle.FixedSingle
        Else
            gui3.BorderStyle = BorderStyle.None
        End If

        ' Each guiN is used directly with no check for Nothing. Calling this before the form's
        ' controls exist, or after one of them has been set to Nothing, raises a
        ' NullReferenceException at that panel, and none of the blocks after it run.
        If gui_boarder(vlay, 4) = True Then
            gui4.BorderStyle = BorderStyle.FixedSingle
        Else
            gui4.BorderStyle = BorderStyle.None
        End If

        ' Nothing in the method catches exceptions, and the blocks run in ascending order. If
        ' reading gui_boarder(vlay, N) throws for some N, the call stops at that block. Panels
        ' below N already show the new row, while panels from N on keep whatever they had, so the
        ' form can show a mix of two rows. If vlay itself is out of range, the very first read
        ' already fails and no panel changes.
        If gui_boarder(vlay, 5) = True Then
            gui5.BorderStyle = BorderStyle.FixedSingle
        Else
            gui5.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 6) = True Then
            gui6.BorderStyle = BorderStyle.FixedSingle
        Else
            gui6.BorderStyle = BorderStyle.None
        End If

        ' Worked case: with vlay at 1, gui_boarder(1, 7) True and gui_boarder(1, 8) False, this
        ' block frames gui7 and the next block clears gui8, whatever either showed before.
        ' Neighbouring panels never share a setting; each column affects only its own panel.
        If gui_boarder(vlay, 7) = True Then
            gui7.BorderStyle = BorderStyle.FixedSingle
        Else
            gui7.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 8) = True Then
            gui8.BorderStyle = BorderStyle.FixedSingle
        Else
            gui8.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 9) = True Then
            gui9.BorderStyle = BorderStyle.FixedSingle
        Else
            gui9.BorderStyle = BorderStyle.None
        End If

        ' Each block costs one read and one property assignment. A call therefore always performs
        ' 143 reads and 143 assignments, no matter how many settings actually differ from what the
        ' panels show. Updating a single panel's setting still means running the whole method.
        If gui_boarder(vlay, 10) = True Then
            gui10.BorderStyle = BorderStyle.FixedSingle
        Else
            gui10.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 11) = True Then
            gui11.BorderStyle = BorderStyle.FixedSingle
        Else
            gui11.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 12) = True Then
            gui12.BorderStyle = BorderStyle.FixedSingle
        Else
            gui12.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 13) = True Then
            gui13.BorderStyle = BorderStyle.FixedSingle
        Else
            gui13.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 14) = True Then
            gui14.BorderStyle = BorderStyle.FixedSingle
        Else
            gui14.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 15) = True Then
            gui15.BorderStyle = BorderStyle.FixedSingle
        Else
            gui15.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 16) = True Then
            gui16.BorderStyle = BorderStyle.FixedSingle
        Else
            gui16.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 17) = True Then
            gui17.BorderStyle = BorderStyle.FixedSingle
        Else
            gui17.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 18) = True Then
            gui18.BorderStyle = BorderStyle.FixedSingle
        Else
            gui18.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 19) = True Then
            ' Tracing one block: the condition reads row vlay, column 19. A True result takes this
            ' line and skips the Else line below it. Any other result skips this line and takes
            ' the Else. Exactly one of the two assignments runs per block per call.
            gui19.BorderStyle = BorderStyle.FixedSingle
        Else
            gui19.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 20) = True Then
            gui20.BorderStyle = BorderStyle.FixedSingle
        Else
            gui20.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 21) = True Then
            gui21.BorderStyle = BorderStyle.FixedSingle
        Else
            gui21.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 22) = True Then
            gui22.BorderStyle = BorderStyle.FixedSingle
        Else
            gui22.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 23) = True Then
            gui23.BorderStyle = BorderStyle.FixedSingle
        Else
            gui23.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 24) = True Then
            gui24.BorderStyle = BorderStyle.FixedSingle
        Else
            gui24.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 25) = True Then
            gui25.BorderStyle = BorderStyle.FixedSingle
        Else
            gui25.BorderStyle = BorderStyle.None
        End If

        ' The method never writes gui_boarder or vlay; its only effect is on the panels'
        ' BorderStyle. Code that changes a setting has to call this method afterwards for the
        ' change to show, because nothing in this method watches the array.
        If gui_boarder(vlay, 26) = True Then
            gui26.BorderStyle = BorderStyle.FixedSingle
        Else
            gui26.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 27) = True Then
            gui27.BorderStyle = BorderStyle.FixedSingle
        Else
            gui27.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 28) = True Then
            gui28.BorderStyle = BorderStyle.FixedSingle
        Else
            gui28.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 29) = True Then
            gui29.BorderStyle = BorderStyle.FixedSingle
        Else
            gui29.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 30) = True Then
            gui30.BorderStyle = BorderStyle.FixedSingle
        Else
            gui30.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 31) = True Then
            gui31.BorderStyle = BorderStyle.FixedSingle
        Else
            gui31.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 32) = True Then
            gui32.BorderStyle = BorderStyle.FixedSingle
        Else
            gui32.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 33) = True Then
            gui33.BorderStyle = BorderStyle.FixedSingle
        Else
            gui33.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 34) = True Then
            gui34.BorderStyle = BorderStyle.FixedSingle
        Else
            gui34.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 35) = True Then
            gui35.BorderStyle = BorderStyle.FixedSingle
        Else
            gui35.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 36) = True Then
            gui36.BorderStyle = BorderStyle.FixedSingle
        Else
            gui36.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 37) = True Then
            gui37.BorderStyle = BorderStyle.FixedSingle
        Else
            gui37.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 38) = True Then
            gui38.BorderStyle = BorderStyle.FixedSingle
        Else
            gui38.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 39) = True Then
            gui39.BorderStyle = BorderStyle.FixedSingle
        Else
            gui39.BorderStyle = BorderStyle.None
        End If

        ' vlay chooses which stored set of frame choices applies. Switching sets means changing
        ' vlay and then calling this method, since nothing here reacts to vlay changing on its
        ' own. Until the next call, the panels keep showing the previously selected row.
        If gui_boarder(vlay, 40) = True Then
            gui40.BorderStyle = BorderStyle.FixedSingle
        Else
            gui40.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 41) = True Then
            gui41.BorderStyle = BorderStyle.FixedSingle
        Else
            gui41.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 42) = True Then
            gui42.BorderStyle = BorderStyle.FixedSingle
        Else
            gui42.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 43) = True Then
            gui43.BorderStyle = BorderStyle.FixedSingle
        Else
            gui43.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 44) = True Then
            gui44.BorderStyle = BorderStyle.FixedSingle
        Else
            gui44.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 45) = True Then
            gui45.BorderStyle = BorderStyle.FixedSingle
        Else
            gui45.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 46) = True Then
            gui46.BorderStyle = BorderStyle.FixedSingle
        Else
            gui46.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 47) = True Then
            gui47.BorderStyle = BorderStyle.FixedSingle
        Else
            gui47.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 48) = True Then
            gui48.BorderStyle = BorderStyle.FixedSingle
        Else
            gui48.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 49) = True Then
            gui49.BorderStyle = BorderStyle.FixedSingle
        Else
            gui49.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 50) = True Then
            gui50.BorderStyle = BorderStyle.FixedSingle
        Else
            gui50.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 51) = True Then
            gui51.BorderStyle = BorderStyle.FixedSingle
        Else
            gui51.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 52) = True Then
            gui52.BorderStyle = BorderStyle.FixedSingle
        Else
            gui52.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 53) = True Then
            gui53.BorderStyle = BorderStyle.FixedSingle
        Else
            gui53.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 54) = True Then
            gui54.BorderStyle = BorderStyle.FixedSingle
        Else
            gui54.BorderStyle = BorderStyle.None
        End If

        ' A panel that should never be framed still has its block here. Its column must therefore
        ' hold something other than True in every row that vlay can take; otherwise switching to
        ' such a row frames it.
        If gui_boarder(vlay, 55) = True Then
            gui55.BorderStyle = BorderStyle.FixedSingle
        Else
            gui55.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 56) = True Then
            gui56.BorderStyle = BorderStyle.FixedSingle
        Else
            gui56.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 57) = True Then
            gui57.BorderStyle = BorderStyle.FixedSingle
        Else
            gui57.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 58) = True Then
            gui58.BorderStyle = BorderStyle.FixedSingle
        Else
            gui58.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 59) = True Then
            gui59.BorderStyle = BorderStyle.FixedSingle
        Else
            gui59.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 60) = True Then
            gui60.BorderStyle = BorderStyle.FixedSingle
        Else
            gui60.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 61) = True Then
            gui61.BorderStyle = BorderStyle.FixedSingle
        Else
            gui61.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 62) = True Then
            gui62.BorderStyle = BorderStyle.FixedSingle
        Else
            gui62.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 63) = True Then
            gui63.BorderStyle = BorderStyle.FixedSingle
        Else
            gui63.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 64) = True Then
            gui64.BorderStyle = BorderStyle.FixedSingle
        Else
            gui64.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 65) = True Then
            gui65.BorderStyle = BorderStyle.FixedSingle
        Else
            gui65.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 66) = True Then
            gui66.BorderStyle = BorderStyle.FixedSingle
        Else
            gui66.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 67) = True Then
            gui67.BorderStyle = BorderStyle.FixedSingle
        Else
            gui67.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 68) = True Then
            gui68.BorderStyle = BorderStyle.FixedSingle
        Else
            gui68.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 69) = True Then
            gui69.BorderStyle = BorderStyle.FixedSingle
        Else
            gui69.BorderStyle = BorderStyle.None
        End If

        ' There is no index arithmetic anywhere: column 70 is written as the literal 70.
        ' Reordering these blocks or moving panels around does not shift any pairing. Only editing
        ' the literal or the control name in a block changes which setting a panel follows.
        If gui_boarder(vlay, 70) = True Then
            gui70.BorderStyle = BorderStyle.FixedSingle
        Else
            gui70.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 71) = True Then
            gui71.BorderStyle = BorderStyle.FixedSingle
        Else
            gui71.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 72) = True Then
            gui72.BorderStyle = BorderStyle.FixedSingle
        Else
            gui72.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 73) = True Then
            gui73.BorderStyle = BorderStyle.FixedSingle
        Else
            gui73.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 74) = True Then
            gui74.BorderStyle = BorderStyle.FixedSingle
        Else
            gui74.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 75) = True Then
            gui75.BorderStyle = BorderStyle.FixedSingle
        Else
            gui75.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 76) = True Then
            gui76.BorderStyle = BorderStyle.FixedSingle
        Else
            gui76.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 77) = True Then
            gui77.BorderStyle = BorderStyle.FixedSingle
        Else
            gui77.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 78) = True Then
            gui78.BorderStyle = BorderStyle.FixedSingle
        Else
            gui78.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 79) = True Then
            gui79.BorderStyle = BorderStyle.FixedSingle
        Else
            gui79.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 80) = True Then
            gui80.BorderStyle = BorderStyle.FixedSingle
        Else
            gui80.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 81) = True Then
            gui81.BorderStyle = BorderStyle.FixedSingle
        Else
            gui81.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 82) = True Then
            gui82.BorderStyle = BorderStyle.FixedSingle
        Else
            gui82.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 83) = True Then
            gui83.BorderStyle = BorderStyle.FixedSingle
        Else
            gui83.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 84) = True Then
            gui84.BorderStyle = BorderStyle.FixedSingle
        Else
            gui84.BorderStyle = BorderStyle.None
        End If

        ' Because each block is written out by hand, the set of panels this method touches is
        ' fixed when the code is compiled. A guiN added to the form later stays outside it,
        ' keeping whatever border the designer or other code set, until a block for it is written
        ' here.
        If gui_boarder(vlay, 85) = True Then
            gui85.BorderStyle = BorderStyle.FixedSingle
        Else
            gui85.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 86) = True Then
            gui86.BorderStyle = BorderStyle.FixedSingle
        Else
            gui86.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 87) = True Then
            gui87.BorderStyle = BorderStyle.FixedSingle
        Else
            gui87.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 88) = True Then
            gui88.BorderStyle = BorderStyle.FixedSingle
        Else
            gui88.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 89) = True Then
            gui89.BorderStyle = BorderStyle.FixedSingle
        Else
            gui89.BorderStyle = BorderStyle.None
        End If
        If gui_boarder(vlay, 90) = True Then
            gui90.BorderStyle = BorderStyle.FixedSingle
        Else
            gui90.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 91) = True Then
            gui91.BorderStyle = BorderStyle.FixedSingle
        Else
            gui91.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 92) = True Then
            gui92.BorderStyle = BorderStyle.FixedSingle
        Else
            gui92.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 93) = True Then
            gui93.BorderStyle = BorderStyle.FixedSingle
        Else
            gui93.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 94) = True Then
            gui94.BorderStyle = BorderStyle.FixedSingle
        Else
            gui94.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 95) = True Then
            ' Panels are matched to settings by control field, not by position or order on the
            ' form. Moving or resizing gui95 therefore has no effect on which setting it follows.
            gui95.BorderStyle = BorderStyle.FixedSingle
        Else
            gui95.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 96) = True Then
            gui96.BorderStyle = BorderStyle.FixedSingle
        Else
            gui96.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 97) = True Then
            gui97.BorderStyle = BorderStyle.FixedSingle
        Else
            gui97.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 98) = True Then
            gui98.BorderStyle = BorderStyle.FixedSingle
        Else
            gui98.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 99) = True Then
            gui99.BorderStyle = BorderStyle.FixedSingle
        Else
            gui99.BorderStyle = BorderStyle.None
        End If

        ' Three-digit indices work the same way as the lower ones, so gui100 reads column 100. The
        ' last block reads column 162, so every row that vlay can select must accept a second
        ' subscript of at least 162 for the method to finish.
        If gui_boarder(vlay, 100) = True Then
            gui100.BorderStyle = BorderStyle.FixedSingle
        Else
            gui100.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 101) = True Then
            gui101.BorderStyle = BorderStyle.FixedSingle
        Else
            gui101.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 102) = True Then
            gui102.BorderStyle = BorderStyle.FixedSingle
        Else
            gui102.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 103) = True Then
            gui103.BorderStyle = BorderStyle.FixedSingle
        Else
            gui103.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 104) = True Then
            gui104.BorderStyle = BorderStyle.FixedSingle
        Else
            gui104.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 105) = True Then
            gui105.BorderStyle = BorderStyle.FixedSingle
        Else
            gui105.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 106) = True Then
            gui106.BorderStyle = BorderStyle.FixedSingle
        Else
            gui106.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 107) = True Then
            gui107.BorderStyle = BorderStyle.FixedSingle
        Else
            gui107.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 108) = True Then
            gui108.BorderStyle = BorderStyle.FixedSingle
        Else
            gui108.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 109) = True Then
            gui109.BorderStyle = BorderStyle.FixedSingle
        Else
            gui109.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 110) = True Then
            gui110.BorderStyle = BorderStyle.FixedSingle
        Else
            gui110.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 111) = True Then
            gui111.BorderStyle = BorderStyle.FixedSingle
        Else
            gui111.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 112) = True Then
            gui112.BorderStyle = BorderStyle.FixedSingle
        Else
            gui112.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 113) = True Then
            gui113.BorderStyle = BorderStyle.FixedSingle
        Else
            ' No setting, count or flag lets the method stop early or skip a block. Every call
            ' reaches the end unless an exception interrupts it.
            gui113.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 114) = True Then
            gui114.BorderStyle = BorderStyle.FixedSingle
        Else
            gui114.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 115) = True Then
            gui115.BorderStyle = BorderStyle.FixedSingle
        Else
            gui115.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 116) = True Then
            gui116.BorderStyle = BorderStyle.FixedSingle
        Else
            gui116.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 117) = True Then
            gui117.BorderStyle = BorderStyle.FixedSingle
        Else
            gui117.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 118) = True Then
            gui118.BorderStyle = BorderStyle.FixedSingle
        Else
            gui118.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 119) = True Then
            gui119.BorderStyle = BorderStyle.FixedSingle
        Else
            gui119.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 120) = True Then
            gui120.BorderStyle = BorderStyle.FixedSingle
        Else
            gui120.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 121) = True Then
            gui121.BorderStyle = BorderStyle.FixedSingle
        Else
            gui121.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 122) = True Then
            gui122.BorderStyle = BorderStyle.FixedSingle
        Else
            gui122.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 123) = True Then
            gui123.BorderStyle = BorderStyle.FixedSingle
        Else
            ' Every row of gui_boarder needs meaningful entries for all 143 columns used here. For
            ' example, a row that holds True only in columns below 132 leaves the whole upper run
            ' unframed whenever that row is selected.
            gui123.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 124) = True Then
            gui124.BorderStyle = BorderStyle.FixedSingle
        Else
            gui124.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 125) = True Then
            gui125.BorderStyle = BorderStyle.FixedSingle
        Else
            gui125.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 126) = True Then
            gui126.BorderStyle = BorderStyle.FixedSingle
        Else
            gui126.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 127) = True Then
            gui127.BorderStyle = BorderStyle.FixedSingle
        Else
            gui127.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 128) = True Then
            gui128.BorderStyle = BorderStyle.FixedSingle
        Else
            gui128.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 129) = True Then
            gui129.BorderStyle = BorderStyle.FixedSingle
        Else
            gui129.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 130) = True Then
            gui130.BorderStyle = BorderStyle.FixedSingle
        Else
            gui130.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 131) = True Then
            ' gui131 ends the first run of indices. This method handles no index from 132 to 150,
            ' so any setting stored under those numbers changes no border here.
            gui131.BorderStyle = BorderStyle.FixedSingle
        Else
            ' After this block, control falls straight through to the block for 151. No condition
            ' or setting decides whether the upper run is processed, so it runs on every call that
            ' gets this far.
            gui131.BorderStyle = BorderStyle.None
        End If


        ' Numbering resumes at 151, and the pairing still goes by the same number, so gui151
        ' follows gui_boarder(vlay, 151). In all the method sets 143 panels: 131 in the run 1 to
        ' 131 and 12 in the run 151 to 162.
        If gui_boarder(vlay, 151) = True Then
            gui151.BorderStyle = BorderStyle.FixedSingle
        Else
            gui151.BorderStyle = BorderStyle.None
        End If


        ' The upper run is handled exactly like the lower one: both branches are written and the
        ' literal index appears on both sides. A True under column 152 in the current row
        ' therefore frames gui152 and no other panel.
        If gui_boarder(vlay, 152) = True Then
            gui152.BorderStyle = BorderStyle.FixedSingle
        Else
            gui152.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 153) = True Then
            gui153.BorderStyle = BorderStyle.FixedSingle
        Else
            gui153.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 154) = True Then
            gui154.BorderStyle = BorderStyle.FixedSingle
        Else
            gui154.BorderStyle = BorderStyle.None
        End If

        ' The upper run has twelve blocks and reads the same row as the lower run within the same
        ' call. No separate row or offset is applied to these indices.
        If gui_boarder(vlay, 155) = True Then
            gui155.BorderStyle = BorderStyle.FixedSingle
        Else
            gui155.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 156) = True Then
            gui156.BorderStyle = BorderStyle.FixedSingle
        Else
            gui156.BorderStyle = BorderStyle.None
        End If

        ' Worked case: the row selected by vlay holds True at columns 1, 131 and 157 and something
        ' else at every other handled column. After the call, gui1, gui131 and gui157 are framed,
        ' and the other 140 panels have no frame.
        If gui_boarder(vlay, 157) = True Then
            gui157.BorderStyle = BorderStyle.FixedSingle
        Else
            gui157.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 158) = True Then
            gui158.BorderStyle = BorderStyle.FixedSingle
        Else
            gui158.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 159) = True Then
            gui159.BorderStyle = BorderStyle.FixedSingle
        Else
            gui159.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 160) = True Then
            gui160.BorderStyle = BorderStyle.FixedSingle
        Else
            gui160.BorderStyle = BorderStyle.None
        End If

        If gui_boarder(vlay, 161) = True Then
            gui161.BorderStyle = BorderStyle.FixedSingle
        Else
            gui161.BorderStyle = BorderStyle.None
        End If

        ' gui162 is the highest index handled here, so a setting stored under a higher number
        ' updates no panel in this method.
        If gui_boarder(vlay, 162) = True Then
            ' This is the last group of assignments the method makes. Once this block finishes,
            ' each of the 143 panels reflects the row selected by vlay.
            gui162.BorderStyle = BorderStyle.FixedSingle
        Else
            ' The method returns no value, so callers see its effect only through the panels'
            ' borders.
            gui162.BorderStyle = BorderStyle.None
        End If

    End Sub


End Class
