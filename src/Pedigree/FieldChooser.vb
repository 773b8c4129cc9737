' Lets the user pick which fields the pedigree shows. FillBox loads the checked list from
' FieldName and FieldShown, and the Preview and Hide buttons call EffectChange, which writes the
' checks back into NumFieldsShown and FieldShown and then recomputes layout and shading before the
' redraw.
Namespace Pedigree
Public Class FieldChooser

    Private Sub CheckedListBoxFields_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbFields.SelectedIndexChanged

        'If choosing just one field, then when user chooses a field (and checks the box), automatically uncheck all other fields.

        If rbOneField.Checked = True Then
            Dim I As Integer
            For I = 0 To clbFields.Items.Count - 1
                clbFields.SetItemChecked(I, False)
            Next
            clbFields.SetItemChecked(clbFields.SelectedIndex, True)
        End If


    End Sub

    Private Sub ButPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButPreview.Click
        EffectChange()
        RefreshPedZoom(1)
    End Sub

    Private Sub ButHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButHide.Click
        EffectChange()
        RefreshPedZoom(1)
        Me.Hide()
    End Sub

    Public Sub FillBox()

        Dim I, IL, NewHeight As Integer
        Dim FieldSpace As Integer = 2

        ' With a 13-pixel font, FieldSpace 2 and 10 fields, this gives 138 + 10 * 15 = 288. The
        ' floor of 200 is applied last, so it wins over the Pedigree.Height - 50 cap.
        NewHeight = 138 + NumFields * (Me.Font.Height + FieldSpace)

        If NewHeight > Pedigree.Height - 50 Then NewHeight = Pedigree.Height - 50
        If NewHeight < 200 Then NewHeight = 200
        Me.Height = NewHeight


        MyFieldChooser.clbFields.Items.Clear()
        For I = 1 To NumFields
            MyFieldChooser.clbFields.Items.Add(FieldName(I), False)
        Next

        For IL = 1 To NumFieldsShown
            ' FieldShown holds 1-based field numbers, so 1 is subtracted to get the list index.
            MyFieldChooser.clbFields.SetItemChecked(FieldShown(IL) - 1, True)
        Next

    End Sub

    Public Sub UnloadBoxes()
        Dim I As Integer
        For I = 1 To NumFields
            MyFieldChooser.clbFields.Items.Remove(FieldName(I))
        Next
    End Sub

    Public Sub EffectChange()

        Dim I As Integer

        If clbFields.CheckedItems.Count = 0 Then
            Beep()
            ' With nothing checked, the old selection stays, but both callers still redraw.
            Exit Sub
        End If
        NumFieldsShown = clbFields.CheckedItems.Count

        For I = 1 To NumFieldsShown
            ' CheckedIndices is zero-based, so 1 is added back to match FieldShown's numbering.
            FieldShown(I) = clbFields.CheckedIndices(I - 1) + 1
        Next
        offxy(offx, offy, offyup)
        Normalscale()


        FindShade()

        If MyFieldKey.Visible Then MyFieldKey.FillKey()

    End Sub

End Class
End Namespace
