Namespace Pedigree
Public Class FieldKey

    Private BitmapKey As Bitmap
    Private GraphKey As Graphics

    Public Sub FieldKey_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        FillKey()
    End Sub

    Public Sub FillKey()
        Dim I As Integer
        Dim FieldSpace As Integer = 2

        ' Each field takes one text row plus 2 pixels, e.g. row height 13 and 5 fields give 48 +
        ' 5*15 = 123.
        Me.Height = 48 + NumFields * (ScreenFontHeight + FieldSpace)

        ' The bitmap is made after the resize so that it covers the new height. The last one is
        ' released first.
        If BitmapKey IsNot Nothing Then GraphKey.Dispose() : BitmapKey.Dispose()
        Using g As Graphics = Me.CreateGraphics
            BitmapKey = New Bitmap(Me.Width, Me.Height, g)
        End Using
        GraphKey = Graphics.FromImage(BitmapKey)

        Me.BackColor = Pedigree.PedPic.BackColor ' This sets the backcolor of the form only

        'Write in field colors
        For I = 1 To NumFields
            GraphKey.DrawString(FieldName(I), ScreenFont, FieldColor(I), 4, 2 + (ScreenFontHeight + FieldSpace) * (I - 1))
        Next I

        'Copy to screen
        Using g As Graphics = Me.CreateGraphics
            g.DrawImage(BitmapKey, 0, 0)
        End Using
    End Sub

    Private Sub FieldKey_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Repaints are drawn from the kept bitmap, which each showing refills.
        e.Graphics.DrawImage(BitmapKey, 0, 0)
    End Sub

    Private Sub ButHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButHide.Click
        Me.Hide()
    End Sub

End Class
End Namespace
