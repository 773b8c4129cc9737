' Hides the stats form on OK, and copies every stats list line to the clipboard.
Namespace Pedigree
Public Class PedStats

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Me.Hide()
    End Sub

    Private Sub btCopyClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCopyClipboard.Click
        HoldStr = ""

        For k As Integer = 0 To lbStats.Items.Count - 1
            ' Trailing spaces are trimmed from each item, and every line ends in CRLF, including
            ' the last.
            HoldStr = HoldStr & RTrim(lbStats.Items(k)) & vbCrLf
        Next
        Clipboard.SetDataObject(HoldStr)
    End Sub
End Class
End Namespace
