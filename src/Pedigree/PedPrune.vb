' Handles the prune dialog's buttons: one runs PrunePed, and the rest close the form with Hide
' rather than disposing it; three of those first reset the form height, two of them after calling
' SavePruned with 1 or 0.
Namespace Pedigree
Public Class PedPrune

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.Hide()
    End Sub
    Private Sub btPrune_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrune.Click
        PrunePed()
    End Sub
    Private Sub btSaveOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSaveOpen.Click
        SavePruned(1)
        ' Height becomes 424 scaled by the scale width over 6 once that width exceeds 7, so width
        ' 8 gives 424*8/6, about 565; otherwise it is plain 424.
        If Me.CurrentAutoScaleDimensions.Width > 7 Then
            Me.Height = 424 * Me.CurrentAutoScaleDimensions.Width / 6
        Else
            Me.Height = 424
        End If

        Me.Hide()
    End Sub
    Private Sub btNoSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoSave.Click
        If Me.CurrentAutoScaleDimensions.Width > 7 Then
            Me.Height = 424 * Me.CurrentAutoScaleDimensions.Width / 6
        Else
            Me.Height = 424
        End If

        Me.Hide()
    End Sub
    Private Sub btSaveReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSaveReturn.Click
        SavePruned(0)
        If Me.CurrentAutoScaleDimensions.Width > 7 Then
            Me.Height = 424 * Me.CurrentAutoScaleDimensions.Width / 6
        Else
            Me.Height = 424
        End If

        Me.Hide()
    End Sub
  
End Class
End Namespace
