' Builds one row of controls for each data field from the fourth field onward (a label, a Trait
' radio button, and Fixed and Covar check boxes), held in shared PedGlob control arrays, and sizes
' the form to fit. SetupControls must run before the form is shown. The OK, Close and closing
' paths each remove those rows again, so the next setup starts from empty arrays. OK also calls
' FileBLUPdump before hiding and ReFreshPed afterwards.
Namespace Pedigree
Public Class PedBLUP

    'update in this file to labels labels etc
    Public Sub SetupControls()
        'implies all controls already setup when the data was read in

        'label 4 at 16
        Dim I As Integer
        Dim YMargin As Integer = 55
        Dim YStep As Integer = 22

        ' Height grows with the field count: with NumFields = 6 it is 125 + 55 + 22 * 6 = 312.
        Me.Height = 55 + 55 + 15 + YMargin + (YStep * PedGlob.NumFields)

        For I = 4 To PedGlob.NumFields
            PedGlob.LabArray.AddLabel(4 + YMargin + (YStep * (I - 4)), 16, 120, 16)
            PedGlob.LabArray.SetText(I - 3, PedGlob.FieldName(I))
            PedGlob.TraitArray.AddRadioButton(YMargin + (YStep * (I - 4)), 170, 30, "Trait")
            PedGlob.FixedArray.AddCheckBox(YMargin + (YStep * (I - 4)), 240, 30, "Fixed")
            PedGlob.CovarArray.AddCheckBox(YMargin + (YStep * (I - 4)), 320, 30, "Covar")
        Next

        LabelHeritability.Text = "Heritability of " & PedGlob.FieldName(PedGlob.BLUPtrait)
        LabelMissing.Text = "for " & PedGlob.FieldName(PedGlob.BLUPtrait) & " indicates a missing record"
    End Sub

    Private Sub ButOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOK.Click
        Dim I, NumFields As Integer

        NumFields = PedGlob.NumFields

        PedGlob.FileBLUPdump()
        Me.Hide()

        ' Fields 4 to NumFields give NumFields - 3 rows. Removal runs from the highest index down
        ' to 1.
        For I = (NumFields - 3) To 1 Step -1
            PedGlob.LabArray.RemoveSpecificLabel(I)
            PedGlob.TraitArray.RemoveSpecificRadioButton(I)
            PedGlob.FixedArray.RemoveSpecificCheckBox(I)
            PedGlob.CovarArray.RemoveSpecificCheckBox(I)
        Next

        PedGlob.ReFreshPed()

    End Sub

    Sub CheckBoxFix(ByVal Name As String, ByVal Tag As Integer)
        'This sub ensures that if Nused is checked all other checkboxes for that
        'field are unchecked.  It also need to prevent traits and covariables being checked

        If Name = "Nused" Then
            ' The Fixed and Covar arrays are indexed at Tag - 1, while IsChecked on the trait
            ' array takes Tag itself.
            PedGlob.FixedArray(Tag - 1).Checked = False
            PedGlob.CovarArray(Tag - 1).Checked = False
        End If

        If Name = "Fixed" Then
            PedGlob.CovarArray(Tag - 1).Checked = False
        End If

        If Name = "Covar" Then
            PedGlob.FixedArray(Tag - 1).Checked = False
        End If

        ' This check runs after the name checks, so a trait field never keeps Fixed or Covar,
        ' whichever box was clicked. The beep marks the refused click.
        If PedGlob.TraitArray.IsChecked(Tag) = True Then
            PedGlob.FixedArray(Tag - 1).Checked = False
            PedGlob.CovarArray(Tag - 1).Checked = False
            Beep()
        End If

    End Sub

    Sub RadioButtonFix(ByVal Name As String, ByVal Tag As Integer)
        If Name = "Trait" Then
            PedGlob.FixedArray(Tag - 1).Checked = False
            PedGlob.CovarArray(Tag - 1).Checked = False
        End If

    End Sub

    Private Sub PedBLUP_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'remove guis
        Dim i As Integer

        Me.Hide()

        For i = (PedGlob.NumFields - 3) To 1 Step -1
            PedGlob.LabArray.RemoveSpecificLabel(i)
            PedGlob.TraitArray.RemoveSpecificRadioButton(i)
            PedGlob.FixedArray.RemoveSpecificCheckBox(i)
            PedGlob.CovarArray.RemoveSpecificCheckBox(i)
        Next
        ' Only a user close is cancelled, which leaves the form hidden for reuse. Other close
        ' reasons go ahead.
        If e.CloseReason = CloseReason.UserClosing Then e.Cancel = True

    End Sub

    Private Sub ButClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButClose.Click
        Dim I As Integer

        For I = (PedGlob.NumFields - 3) To 1 Step -1
            PedGlob.LabArray.RemoveSpecificLabel(I)
            PedGlob.TraitArray.RemoveSpecificRadioButton(I)
            PedGlob.FixedArray.RemoveSpecificCheckBox(I)
            PedGlob.CovarArray.RemoveSpecificCheckBox(I)
        Next

        Me.Hide()
    End Sub
End Class
End Namespace
