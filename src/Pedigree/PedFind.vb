' A search dialog over the loaded pedigree records. The user checks fields and enters either one
' value or a from/to range, and each selected field is scanned over every record. Matches are
' counted per person in hit, and every person with at least one hit is listed. The call path is
' btStart_Click, then SearchOne or SearchRange, then ShowResults, sharing hit, Found, nHits and
' StopSearch. The search yields to the message loop after each field so Stop can take effect.
' Display and Select/Deselect All rely on Found and nHits from the last search, so a search must
' run before them.
Namespace Pedigree
Public Class PedFind

    ''' <summary>
    ''' Count of people listed in clbResults; Found(1..nHits) and list items 0..nHits-1 refer to the
    ''' same people in the same order.
    ''' </summary>
    Dim nHits as integer
    ''' <summary>
    ''' Set by btStop_Click and read only between fields, so the field being scanned always finishes
    ''' first.
    ''' </summary>
    Dim StopSearch as integer     ' = 1 if search to be aborted
    ''' <summary>
    ''' Found(k) is the record line of the k-th listed result, filled in ascending line order by
    ''' ShowResults.
    ''' </summary>
    Dim Found(nobs) as integer
    Dim hit(nobs) as integer  ' hit(i) = # times found in i^th person

    ''' <summary>
    ''' Puts the cursor in the single-value box so the user can type at once.
    ''' </summary>
    Private Sub PedFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ============================================================================================
        tbFindSingle.Select()
    End Sub

    Private Sub CheckedListBoxFields_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbFields.SelectedIndexChanged
        ' =================================================================================================================================================

        ' Only allows selection of one field (box checked)

        Dim f as integer
        ' In single-field mode every box is cleared and only the clicked item is checked again.
        ' Emptying the list leaves no item selected (-1), and then nothing is checked.
        If rbOneField.Checked And clbFields.SelectedIndex >= 0 Then
            For f =0 to clbFields.Items.Count - 1
             clbFields.SetItemChecked(f, False)
            Next f
        clbFields.SetItemChecked(clbFields.SelectedIndex, True)
        End If

    End Sub

    ''' <summary>
    ''' Field f (1-based) becomes list item f-1; both searches depend on this when they read
    ''' GetItemCheckState(field - 1).
    ''' </summary>
    Public Sub FillBox()
    ' ==================

    Dim f as integer

        ' Fill box
        clbFields.Items.Clear()
        For f = 1 To numfields
            clbFields.Items.Add(FieldName(f), False)     'values are false (not checked)
        Next

        ' Mark those currently being displayed
        For f = 1 to NumFieldsShown
            clbFields.SetItemChecked(FieldShown(f) - 1, True) 'checkedlistbox starts at 0 index
        Next

    End Sub

    ''' <summary>
    ''' Removes items by their field name, so it needs FieldName to still hold the names that
    ''' FillBox added.
    ''' </summary>
    Public Sub UnloadBoxes()
    ' ======================

        Dim f As Integer
        For f = 1 To numfields
            clbFields.Items.Remove(FieldName(f))
        Next f

    End Sub

    ''' <summary>
    ''' hit and Found are resized to the current nobs so they match the loaded data. StopSearch is
    ''' cleared so an earlier Stop does not end this search at once.
    ''' </summary>
    Private Sub btStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btStart.Click
    ' ===========================================================================================================

        ReDim hit(nobs)
        ReDim Found(nobs)
        StopSearch = 0

        clbResults.Items.Clear()
        gbResults.Text = "Results"

        ' The radio buttons choose between a single-value search and a from/to range search.
        If rbFindSingle.Checked Then
            SearchOne()
        Else
            SearchRange()
        End If

    End Sub

    Public Sub SearchOne()
    ' ====================

        Dim line As Integer
        Dim field As Integer
        Dim SearchString as String
        Dim fSearchValue As Single
        Dim fdiff As Single

        ' Initialize hits
        For line = 1 To nobs
            hit(line) = 0
        Next
        ' nHits is reset so ShowResults counts from zero.
        nHits = 0

        ' Get what picked by user for search
        If cbMatchCase.Checked Then
            SearchString = tbFindSingle.Text
        Else
            ' Without match case, the search text is lowered once here and each record is lowered
            ' where it is compared, so both sides are lowercase.
            SearchString = LCase(tbFindSingle.Text)
        End If


        ' Go through and search for in each field selected
        For field = 1 To numfields
            ' A person matching in two checked fields gets hit = 2 but is still listed only once.
            If clbFields.GetItemCheckState(field - 1) = CheckState.Checked Then

                ' Only type "A" is compared as text; any other type code takes the numeric path.
                If DataType(field) = "A" Then

                    ' Text case
                    If cbMatchCase.Checked Then

                        ' Match case

                        If cbPartial.Checked Then
                            For line = 1 To nobs
                                ' Arguments are (part, full): the search text only has to occur
                                ' somewhere inside the record value.
                                If IsSubString(SearchString, Record(line, field)) Then hit(line) = hit(line) + 1
                            Next line

                       Else

                            For line = 1 To nobs
                                If Record(line, field) = SearchString Then hit(line) = hit(line) + 1
                            Next line

                        End If

                   Else

                        ' Case insensative

                        If cbPartial.Checked Then
                            For line = 1 To nobs
                                If IsSubString(SearchString, LCase(Record(line, field))) Then hit(line) = hit(line) + 1
                            Next line
                        Else
                            For line = 1 To nobs
                                If LCase(Record(line, field)) = SearchString Then hit(line) = hit(line) + 1
                            Next line
                        End If

                   End If
                Else

                    ' Numeric case

                    fSearchValue = Val(SearchString)
                    ' Tolerance is one millionth of the search value. For example, searching 2500
                    ' accepts 2499.9975 to 2500.0025, while searching 0 gives a tolerance of 0.
                    ' Val reads text with no leading number as 0, so such records match a search
                    ' for 0.
                    fdiff = Math.Abs(fSearchValue)/1000000

                      For line = 1 To nobs
                          If Math.Abs(val(Record(line, field)) - fSearchValue) <= fdiff Then hit(line) = hit(line) + 1
                      Next line

                End If
           End If

           ' Lets a Stop click be handled between fields; a stopped search still goes on to show
           ' the hits found so far.
           Application.DoEvents()
            If StopSearch = 1 Then Exit For
        Next field

        ShowResults()

    End Sub

     ''' <summary>
     ''' Both bounds are inclusive. If From is greater than To, nothing can match.
     ''' </summary>
     Public Sub SearchRange()
     ' ======================

        Dim line as integer
        Dim field as integer
        Dim StartString as String
        Dim EndString as String
        Dim fStartVal as Double
        Dim fEndVal as Double

        ' Initialize hits
        For line = 1 To nobs
            hit(line) = 0
        Next line
        nHits = 0

        ' Get the boundary values
        If cbMatchCase.Checked Then
            StartString = tbFrom.Text
            EndString = tbTo.Text
        Else
            StartString = LCase(tbFrom.Text)
            EndString = LCase(tbTo.Text)
        End If

         ' Go through and search for in each field selected
      For field = 1 to numfields
            If clbFields.GetItemCheckState(field - 1) = CheckState.Checked Then

              If DataType(field) = "A" Then

                    ' Text case

                    If cbMatchCase.Checked Then

                        ' Match case

                            For line = 1 To nobs
                                ' Text fields are ordered as strings, so "10" lies between "1" and
                                ' "2".
                                If Record(line, field) >= StartString And _
                                   Record(line, field) <= endString _
                                Then hit(line) = hit(line) + 1
                            Next line
                    Else

                        ' Case insensative
                            For line = 1 To nobs
                                If LCase(Record(line, field)) >= StartString And _
                                   LCase(Record(line, field)) <= EndString _
                                Then hit(line) = hit(line) + 1
                            Next line
                    End If
                Else
                         ' Numeric case
                            fStartVal = Val(startString)
                            ' Numeric bounds are inclusive, so from 10 to 20 matches both 10 and
                            ' 20. Non-numeric bound text is read as 0 by Val.
                            fEndVal = Val(endString)

                            For line = 1 To nobs
                                If Val(Record(line, field)) >= fStartVal And Val(Record(line, field)) <= fEndVal _
                                Then hit(line) = hit(line) + 1
                            Next line

                End If
            End if

            Application.DoEvents()
            ' Same stop point as in SearchOne: checked after each field, with partial results
            ' still shown.
            If StopSearch = 1 Then Exit For
        Next field

        ShowResults()

    End Sub

    ''' <summary>
    ''' Records are walked in line order, so list item k-1 always belongs to Found(k). Each row is
    ''' the person's ID followed by fields 2 to numfields, and it is added already checked.
    ''' </summary>
    Private Sub ShowResults()
    ' =======================

        Dim line As Integer
        Dim field As Integer
        Dim pOutString As String

        ' Display all those individuals with a hit
        For line = 1 To nobs
            pOutString = ""
            If hit(line) > 0 Then
                nHits = nHits + 1
                Found(nHits) = line
                pOutString = pOutString & ID(line) & ", "
                For field = 2 To numfields
                    pOutString = pOutString & Record(line, field) & ", "
                Next
                clbResults.Items.Add(pOutString, True)
            End If
        Next line

        ' Str puts a leading space before a non-negative number, which separates it from the
        ' colon.
        gbResults.Text = "Select and display results: " & Str(nHits) & " hits"
        If StopSearch = 1 Then gbResults.Text = gbResults.Text & " [Search stopped]"

    End Sub

    ''' <summary>
    ''' Slides a window of PartStr's length along FullStr. For "an" in "Jane", i runs 1..3 and
    ''' Mid("Jane", 2, 2) matches. An empty PartStr always matches, and a PartStr longer than
    ''' FullStr never enters the loop, so the result is False.
    ''' </summary>
    Function IsSubstring(ByVal PartStr as String, ByVal FullStr as String) as Boolean
    ' ================================================================================
        ' True if PartStr is contained in FullStr

        Dim i As Integer
        Dim FullLen As Integer
        Dim PartLen As Integer

        IsSubstring = False
        PartLen = Len(PartStr)
        FullLen = Len(FullStr)
        For i = 1 To FullLen - PartLen + 1
            If Mid(FullStr, i, PartLen) = PartStr Then
                IsSubString = True
                Exit For
            End If
        Next

        Exit Function

    End Function

    Private Sub btSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelectAll.Click
    ' ==================================================================================================================

        Dim iHit as integer
        ' List items are 0-based while hits are 1-based, hence iHit - 1.
        For iHit = 1 To nHits
            clbResults.SetItemChecked(iHit - 1, True)
        Next

    End Sub

    Private Sub btDeselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDeselectAll.Click
    ' ===================================================================================================================

        Dim iHit as integer
        For iHit = 1 To nHits
            clbResults.SetItemChecked(iHit - 1, False)
        Next

    End Sub

    ''' <summary>
    ''' Takes effect only at the next Application.DoEvents inside the search loop.
    ''' </summary>
    Private Sub btStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btStop.Click
    ' =======================================================================================================

        StopSearch = 1

    End Sub

    ''' <summary>
    ''' Clears the results so stale hits cannot be displayed. Setting DialogResult closes the form
    ''' when it is shown modally.
    ''' </summary>
    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
    ' =======================================================================================================
        clbResults.Items.Clear()
        nHits = 0
        gbResults.Text = "Results"
        Me.DialogResult = DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' For each checked result, that person becomes the Proband and PartPedigree redraws their
    ''' first-degree view, then a circle is drawn around them. HoldingNow stays True for the whole
    ''' loop and is cleared afterwards.
    ''' </summary>
    Private Sub btDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDisplay.Click
    ' ==============================================================================================================
        Dim iHit As Integer
        Dim x as Integer
        Dim y as integer

        If nHits = 0 Then
            MsgBox("No search results found to display")
        Else

            ' Show those selected on the graph of current pedigree
            GraphPed.Clear(Pedigree.PedPic.BackColor)    ' erase graph
            ReDim ReloadFlag(nobs)    ' a fresh selection
            HoldingNow = True    ' Don't draw marriage lines

            For iHit = 1 To nHits     ' go through all hits
                If clbResults.GetItemCheckState(iHit - 1) = CheckState.Checked Then     ' found one checked
                    Displaymode = "1stDeg"
                    Proband = Found(iHit)   ' use the answer for the Proband
                    PartPedigree()

                    ' Draw a circle around those found
                    x = offx + PicX(plotx(Proband))
                    ' The circle is centred half a font height below the plotted point with radius
                    ' ScreenFontSize. With ScreenFontSize 10, the bounding box starts 10 left and
                    ' 10 above the centre and is 20 by 20.
                    y = PicY(ploty(Proband)) + ScreenFontSize/2

                    GraphPed.DrawEllipse(myPenMag, x - ScreenFontSize, y - ScreenFontSize, 2 * ScreenFontSize, _
                                            2 * ScreenFontSize)
                End If
            Next iHit
            ' Shows the Proband left by the loop, which is the last checked result.
            Pedigree.Activitybox.text = "Proband = " & ID(Proband)
            HoldingNow = False
            ' The finished drawing is copied from BitmapPed onto the picture box once, after the
            ' loop.
            Using g As Graphics = Pedigree.PedPic.CreateGraphics
                g.DrawImage(BitmapPed,0,0)
            End Using
        End If

    End Sub


    ''' <summary>
    ''' Partial matching exists only in single-value search, so ticking it switches the mode to
    ''' single.
    ''' </summary>
    Private Sub cbPartial_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPartial.CheckedChanged
    ' ===============================================================================================================================

        If cbPartial.Checked Then rbFindSingle.Checked = True

    End Sub

    ''' <summary>
    ''' The counterpart rule: choosing a range search clears partial matching.
    ''' </summary>
    Private Sub rbFindRange_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbFindRange.CheckedChanged
        ' =========================================================================================================================

        If rbFindRange.Checked Then cbPartial.Checked = False

    End Sub
    ''' <summary>
    ''' Returns the display to showing everyone. A full pedigree is cleared, unless printing, and
    ''' refreshed; a partial one is zoomed out and the pedigree file is processed again.
    ''' </summary>
    Private Sub btReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReset.Click
    ' ==========================================================================================================

        If PedShown = "full" Then
            If Printing = 0 Then GraphPed.Clear(Color.FromArgb(0, 0, 64))    ' erase graph
            Displaymode = "all"
            RefreshPedZoom(0)
        ElseIf PedShown = "part" Then
            Displaymode = "all"
            ZoomOut(0)
            ProcessPedFile(1)
        End If

        ' Statistics are recomputed only when their window is open.
        If PedStats.Visible Then Statistics()

    End Sub
End Class
End Namespace
