' Lets the user pick a colour: the button opens a colour dialog, the picture box's background
' holds the choice, and ColourChanged fires only when a different colour is confirmed.
Namespace Pedigree
Public Class ColourPicker

    Sub New()
        ' Delegates to the two-argument constructor, starting the picker blue.
        Me.New("<placeholder text>", Color.Blue)
    End Sub

    Sub New(title As String, color As Color)
        InitializeComponent()
        btnPickColour.Text = title
        picBox.BackColor = color
    End Sub

    ''' <summary>
    ''' Shadows the inherited Create, so calls through a ColourPicker reference do nothing.
    ''' </summary>
    Public Shadows Sub Create()
        ' Do nothing!
    End Sub

    ''' <summary>
    ''' Setting this directly raises no ColourChanged event.
    ''' </summary>
    Public Property Colour() As Color
        Get
            Return picBox.BackColor
        End Get
        Set(color As Color)
            picBox.BackColor = color
        End Set
    End Property

    Public Property ButtonText() As String
        Get
            Return btnPickColour.Text
        End Get
        Set(newText As String)
            btnPickColour.Text = newText
        End Set
    End Property

    Private Sub btnPickColour_Click(sender As System.Object, e As System.EventArgs) Handles btnPickColour.Click
        ' Seeding the dialog with the current colour means an unchanged OK raises no event.
        colourDlg.Color = picBox.BackColor
        ' Cancelling, or confirming the same colour, leaves the colour unchanged and raises
        ' nothing.
        If colourDlg.ShowDialog() = DialogResult.OK And picBox.BackColor <> colourDlg.Color Then
            picBox.BackColor = colourDlg.Color
            RaiseEvent ColourChanged()
        End If
    End Sub

    Public Event ColourChanged()

End Class
End Namespace
