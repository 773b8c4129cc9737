Namespace Pedigree
''' <summary>
''' Each class below keeps its controls in the CollectionBase list in the order added and parents
''' each one to a single group box. The public methods take a 1-based position i, while the Item
''' indexer is 0-based, so every call converts with i - 1.
''' </summary>
Module ControlArray
    '-----------------------------------------------------
    Public Class LabelArray
        Inherits CollectionBase
        'This example provides an interface for my old "Data Entry" MDI application.
        'Each screen in my Data Entry application has a unique set of controls, but
        'multiple instances of the same group of controls appear on the same screen.
        'For a list of records, I needed a TextBox and a date Label for each record.
        'This interface allows me to quickly create more and more TextBoxes and Labels
        'on a Form in unlimited numbers. My Records can have as many fields as the user
        'requires simply by adding to the collections (TextBox and Label).
        Public Sub New(ByVal cont As GroupBox)
            ' The container is fixed here and cannot be changed later, so every control this
            ' collection adds goes into this one group box.
            ContainerControl = cont
        End Sub
        'This is your basic add record function. It adds a <New Label>
        'to the ContainerControl's control list. The ContainerControl is the GroupBox 
        'that will contain the CollectionBase of controls.
        Public Sub AddLabel(ByVal top As Integer, ByVal left As Integer, _
            ByVal width As Integer, ByVal height As Integer)
            Dim NewCtl As New Label
            ' List.Add must run before Tag is set, so that Count already includes the new control
            ' and the Tag equals its 1-based position. With two labels already present, the new
            ' one gets Tag 3.
            List.Add(NewCtl)
            ContainerControl.Controls.Add(NewCtl)
            NewCtl.Tag = Count 'Starts at 1.
            'set properties here
            NewCtl.Top = top
            NewCtl.Left = left
            NewCtl.Width = width
            NewCtl.Height = height
            NewCtl.Font = New Font("Sans Serif", 8.25F)
            ' With AutoSize off, the given width and height are kept instead of the label resizing
            ' to fit its text.
            NewCtl.AutoSize = False
        End Sub
        '<My Parameter as Type> probably Integer, in my example. The type will depend on
        'the type defined by the Tag property of the new Control. In my example, the Tag
        'is the new Count of the Collection and therefore will be an Integer.
        Default Public ReadOnly Property Item(ByVal Index As Integer) As Label
            Get
                'Return the correct item from the list.
                Return CType(List.Item(Index), Label)
            End Get
        End Property
        ''' <summary>
        ''' Removes the most recently added label. It does nothing when the collection is empty.
        ''' </summary>
        Public Sub RemoveLabel()
            'Remove (delete) a single Label. NOTE that
            'this function has the Count hard-coded,
            'not stated in the parameter. This is a
            'just as good way as passing the Count into
            'the parameter, in my example.
            If Count > 0 Then
                ' The control is taken out of the group box before RemoveAt, because Item(Count -
                ' 1) names this control only while it is still in the list.
                ContainerControl.Controls.Remove(Item(Count - 1))
                Item(Count - 1).Dispose()
                List.RemoveAt(Count - 1)
            End If
        End Sub
        ''' <summary>
        ''' i must lie between 1 and Count. The Count check only covers an empty collection, and any
        ''' other out-of-range i throws from the list. Removing from the middle moves later controls
        ''' down one position, but their Tag values are set only when added and keep their old
        ''' numbers.
        ''' </summary>
        Public Sub RemoveSpecificLabel(ByVal i As Integer)
            'Remove (delete) a specific Label passed in the
            'i parameter.
            If Count > 0 Then
                ContainerControl.Controls.Remove(Item(i - 1))
                Item(i - 1).Dispose()
                List.RemoveAt(i - 1)
            End If
        End Sub
        'This function is a property "get" of the Label.Text property.
        Public Function GetText(ByVal i As Integer) As String
            ' Returns an empty string when nothing has been added, so an empty collection and a
            ' label with no text give the same result.
            If Count > 0 Then
                Return Item(i - 1).Text
            Else
                Return ""
            End If
        End Function
        'This function is a property "set" of the Label.Text property.
        Public Sub SetText(ByVal i As Integer, ByVal BoxText As String)
            ' This and the setters below do nothing on an empty collection. Otherwise they expect
            ' i from 1 to Count.
            If Count > 0 Then
                Item(i - 1).Text = BoxText
            End If
        End Sub
        'Set the Label's Alignment Text.
        Public Sub TextAlignLeft(ByVal i As Integer)
            If Count > 0 Then
                Item(i - 1).TextAlign = ContentAlignment.MiddleLeft
            End If
        End Sub
        Public Sub ColorText(ByVal i As Integer, ByVal color As Color)
            If Count > 0 Then
                Item(i - 1).BackColor = color
            End If
        End Sub
        'Set the Label's Text Alignment. Use any, please.
        Public Sub TextAlign(ByVal i As Integer, ByVal j As ContentAlignment)
            If Count > 0 Then
                Item(i - 1).TextAlign = j
            End If
        End Sub
        'Turn off or on Right To Left.
        Public Sub RightToLeft(ByVal i As Integer, ByVal j As RightToLeft)
            If Count > 0 Then
                Item(i - 1).RightToLeft = j
            End If
        End Sub
        'Set the Label's Font.
        Public Sub Font(ByVal i As Integer, ByVal j As Font)
            If Count > 0 Then
                Item(i - 1).Font = j
            End If
        End Sub
        'Set specific Label Visibility on or off.
        Public Sub Visible(ByVal i As Integer, ByVal j As Boolean)
            If Count > 0 Then
                Item(i - 1).Visible = j
            End If
        End Sub
        'Set specific Label Enabled or not enabled.
        Public Sub Enabled(ByVal i As Integer, ByVal j As Boolean)
            If Count > 0 Then
                Item(i - 1).Enabled = j
            End If
        End Sub
        Public Sub LabelChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs)
            Item(CInt(CType(Sender, Label).Tag - 1)).BackColor = Color.Red
        End Sub
        Private ReadOnly ContainerControl As GroupBox
    End Class
    Public Class TextBoxArray
        Inherits CollectionBase
        'Just like the Label class, the TextBoxArray handles all types
        'of activities such as: add, remove, changes to the text,
        'enable on or off, text alignment control, etc.
        'In my example, the TextBoxes and Labels were paired to display
        'a list of records. Therefore the TextBoxes and Labels are forever
        'matching up at the same Tag (Count value) of the collection.
        'The code below shows how I handled these type of preset conditions.
        Public Sub New(ByVal cont As GroupBox)
            'I used parameters here; however, there are many other ways
            'to assign a control container to my collection class script.
            ContainerControl = cont
        End Sub
        Public Sub AddTextBox(ByVal top As Integer, ByVal left As Integer, _
            ByVal width As Integer)
            ' There is no height parameter, so a text box keeps the height it is created with.
            Dim NewCtl As New TextBox
            List.Add(NewCtl)
            ContainerControl.Controls.Add(NewCtl)
            ' Same rule as for labels: the Tag is the 1-based position at the time of adding. Per
            ' the comment above, a label and a text box are meant to share a position.
            NewCtl.Tag = Count 'Starts at 1.
            'Our code modifies only certain properties, not
            'all properties.
            NewCtl.Top = top
            NewCtl.Left = left
            NewCtl.Width = width
            NewCtl.TextAlign = HorizontalAlignment.Center
            NewCtl.Visible = True
            ' With AutoSize off, the text box height is no longer fitted to its font.
            NewCtl.AutoSize = False
            AddHandler NewCtl.Click, AddressOf TextBoxClick
            AddHandler NewCtl.TextChanged, AddressOf TextBoxChanged
        End Sub
        Default Public ReadOnly Property Item(ByVal Index As Integer) As TextBox
            Get
                Return CType(List.Item(Index), TextBox)
            End Get
        End Property
        Public Sub RemoveTextBox()
            If Count > 0 Then
                ' The control is removed from the group box first, while Item(Count - 1) still
                ' finds it.
                ContainerControl.Controls.Remove(Item(Count - 1))
                List.RemoveAt(Count - 1)
            End If
        End Sub
        Public Sub RemoveSpecificTextBox(ByVal i As Integer)
            If Count > 0 Then
                ' i is 1-based. The Count check only guards against an empty collection, not
                ' against i out of range.
                ContainerControl.Controls.Remove(Item(i - 1))
                List.RemoveAt(i - 1)
            End If
        End Sub
        Public Function GetText(ByVal i As Integer) As String
            If Count > 0 Then
                Return Item(i - 1).Text
            Else
                Return ""
            End If
        End Function
        Public Sub SetText(ByVal i As Integer, ByVal BoxText As String)
            If Count > 0 Then
                Item(i - 1).Text = BoxText
            End If
        End Sub
        Public Sub TextAlignLeft(ByVal i As Integer)
            If Count > 0 Then
                Item(i - 1).TextAlign = HorizontalAlignment.Left
            End If
        End Sub
        Public Sub TextAlign(ByVal i As Integer, ByVal j As ContentAlignment)
            If Count > 0 Then
                ' A TextBox aligns only horizontally, so the vertical part of j is dropped.
                ' TopLeft, MiddleLeft and BottomLeft all give Left, the three Right values give
                ' Right, and TopCenter, MiddleCenter and BottomCenter give Center.
                Select Case j
                    Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                        Item(i - 1).TextAlign = HorizontalAlignment.Left
                    Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                        Item(i - 1).TextAlign = HorizontalAlignment.Right
                    Case Else
                        Item(i - 1).TextAlign = HorizontalAlignment.Center
                End Select
            End If
        End Sub
        Public Sub RightToLeft(ByVal i As Integer, ByVal j As RightToLeft)
            If Count > 0 Then
                Item(i - 1).RightToLeft = j
            End If
        End Sub
        Public Sub Font(ByVal i As Integer, ByVal j As Font)
            If Count > 0 Then
                Item(i - 1).Font = j
            End If
        End Sub
        Public Sub Visible(ByVal i As Integer, ByVal j As Boolean)
            If Count > 0 Then
                Item(i - 1).Visible = j
            End If
        End Sub
        Public Sub ColorText(ByVal i As Integer, ByVal color As Color)
            If Count > 0 Then
                Item(i - 1).BackColor = color
            End If
        End Sub
        Public Sub Enabled(ByVal i As Integer, ByVal j As Boolean)
            If Count > 0 Then
                Item(i - 1).Enabled = j
            End If
        End Sub
        Public Sub TextBoxClick(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        End Sub
        Public Sub TextBoxChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        End Sub
        Private ReadOnly ContainerControl As GroupBox
    End Class
    Public Class CheckBoxArray
        Inherits CollectionBase
        Private ReadOnly ContainerControl As GroupBox
        Public Sub New(ByVal cont As GroupBox)
            'I used parameters here; however, there are many other ways
            'to assign a control container to my collection class script.
            ContainerControl = cont
        End Sub
        Public Sub AddCheckBox(ByVal top As Integer, ByVal left As Integer, _
            ByVal width As Integer, ByVal Name As String)
            Dim NewCtl As New CheckBox
            List.Add(NewCtl)
            ContainerControl.Controls.Add(NewCtl)
            ' This Tag is the value later sent to the form on click, as the box's 1-based
            ' position; RemoveSpecificCheckBox keeps it so.
            NewCtl.Tag = Count 'Starts at 1.
            'Our code modifies only certain properties, not
            'all properties.
            NewCtl.Top = top
            NewCtl.Left = left
            NewCtl.Width = width
            NewCtl.TextAlign = ContentAlignment.TopCenter
            ' The caller chooses the Name, and several boxes may share one. The Name and the Tag
            ' together are what the click handler passes on.
            NewCtl.Name = Name
            NewCtl.AutoSize = False
            AddHandler NewCtl.Click, AddressOf CheckBoxClick
            AddHandler NewCtl.TextChanged, AddressOf CheckBoxChanged
        End Sub
        Default Public ReadOnly Property Item(ByVal Index As Integer) As CheckBox
            Get
                Return CType(List.Item(Index), CheckBox)
            End Get
        End Property
        Public Sub RemoveCheckBox()
            If Count > 0 Then
                ' The control comes out of the group box before RemoveAt, while Item(Count - 1)
                ' still refers to it.
                ContainerControl.Controls.Remove(Item(Count - 1))
                List.RemoveAt(Count - 1)
            End If
        End Sub
        Public Sub RemoveSpecificCheckBox(ByVal i As Integer)
            If Count > 0 Then
                ' i is 1-based and must be within 1 to Count, or the list throws.
                ContainerControl.Controls.Remove(Item(i - 1))
                List.RemoveAt(i - 1)
                ' The later boxes move down one position, and their Tags with them.
                For j As Integer = i - 1 To Count - 1
                    Item(j).Tag = j + 1
                Next
            End If
        End Sub
        Public Function GetText(ByVal i As Integer) As String
            If Count > 0 Then
                Return Item(i - 1).Text
            Else
                Return ""
            End If
        End Function
        Public Sub SetText(ByVal i As Integer, ByVal BoxText As String)
            If Count > 0 Then
                Item(i - 1).Text = BoxText
            End If
        End Sub
        Public Sub TextAlignLeft(ByVal i As Integer)
            If Count > 0 Then
                Item(i - 1).TextAlign = ContentAlignment.MiddleLeft
            End If
        End Sub
        Public Sub ColorText(ByVal i As Integer, ByVal color As Color)
            If Count > 0 Then
                Item(i - 1).BackColor = color
            End If
        End Sub
        Public Sub Enabled(ByVal i As Integer, ByVal j As Boolean)
            If Count > 0 Then
                Item(i - 1).Enabled = j
            End If
        End Sub
        Public Sub [Checked](ByVal i As Integer, ByVal j As Boolean)
            If Count > 0 Then
                Item(i - 1).Checked = j
            End If
        End Sub
        ''' <summary>
        ''' When the collection is empty this returns False, because a Function that ends without
        ''' Return gives the Boolean default.
        ''' </summary>
        Public Function IsChecked(ByVal i As Integer) As Boolean
            If Count > 0 Then
                Return Item(i - 1).Checked
            End If
        End Function
        'This CheckBox fix is off-loaded to the PedBLUP form.
        'The PedBLUP form has a fix that addresses the problem of multiple "like" CheckBoxes.
        Public Sub CheckBoxClick(ByVal Sender As System.Object, ByVal e As System.EventArgs)
            ' The Tag is stored as an Object holding the Integer set in AddCheckBox, so CInt
            ' recovers the position.
            PedBLUP.CheckBoxFix(DirectCast(Sender, CheckBox).Name, _
                 CInt(DirectCast(Sender, CheckBox).Tag))
        End Sub
        Public Sub CheckBoxChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        End Sub
    End Class
    Public Class RadioButtonArray
        Inherits CollectionBase
        'Adding CheckBoxArray to my list, the next function handles basic radio buttons
        'in the same fashion as CheckBoxes.
        Public Sub New(ByVal cont As GroupBox)
            'I used parameters here; however, there are many other ways
            'to assign a control container to my collection class script.
            ContainerControl = cont
        End Sub
        Public Sub AddRadioButton(ByVal top As Integer, ByVal left As Integer, _
            ByVal width As Integer, ByVal Name As String)
            Dim NewCtl As New RadioButton
            List.Add(NewCtl)
            ' All radio buttons go into the same group box. Windows Forms treats radio buttons
            ' sharing a container as one group, so checking one unchecks every other button in
            ' this collection.
            ContainerControl.Controls.Add(NewCtl)
            ' The Tag is the 1-based position, kept so by RemoveSpecificRadioButton. It is what
            ' RadioButtonClick passes on.
            NewCtl.Tag = Count 'Starts at 1.
            'Our code modifies only certain properties, not
            'all properties.
            NewCtl.Top = top
            NewCtl.Left = left
            NewCtl.Width = width
            NewCtl.TextAlign = ContentAlignment.TopCenter
            ' The caller chooses the Name, and buttons may share one. The click handler passes it
            ' on with the Tag.
            NewCtl.Name = Name
            NewCtl.AutoSize = False
            AddHandler NewCtl.Click, AddressOf RadioButtonClick
            AddHandler NewCtl.TextChanged, AddressOf RadioButtonChanged
        End Sub
        Default Public ReadOnly Property Item(ByVal Index As Integer) As RadioButton
            Get
                Return CType(List.Item(Index), RadioButton)
            End Get
        End Property
        Public Sub RemoveRadioButton()
            If Count > 0 Then
                ' The control is removed from the group box before RemoveAt, while Item(Count - 1)
                ' still finds it.
                ContainerControl.Controls.Remove(Item(Count - 1))
                List.RemoveAt(Count - 1)
            End If
        End Sub
        Public Sub RemoveSpecificRadioButton(ByVal i As Integer)
            If Count > 0 Then
                ' i is 1-based. Only an empty collection is guarded, so any other out-of-range i
                ' throws from the list.
                ContainerControl.Controls.Remove(Item(i - 1))
                List.RemoveAt(i - 1)
                ' The later buttons move down one position, and their Tags with them.
                For j As Integer = i - 1 To Count - 1
                    Item(j).Tag = j + 1
                Next
            End If
        End Sub
        Public Function GetText(ByVal i As Integer) As String
            If Count > 0 Then
                Return Item(i - 1).Text
            Else
                Return ""
            End If
        End Function
        Public Sub SetText(ByVal i As Integer, ByVal BoxText As String)
            If Count > 0 Then
                Item(i - 1).Text = BoxText
            End If
        End Sub
        Public Sub TextAlignLeft(ByVal i As Integer)
            If Count > 0 Then
                Item(i - 1).TextAlign = ContentAlignment.MiddleLeft
            End If
        End Sub
        Public Sub ColorText(ByVal i As Integer, ByVal color As Color)
            If Count > 0 Then
                Item(i - 1).BackColor = color
            End If
        End Sub
        Public Sub TextAlign(ByVal i As Integer, ByVal j As ContentAlignment)
            If Count > 0 Then
                Item(i - 1).TextAlign = j
            End If
        End Sub
        Public Sub RightToLeft(ByVal i As Integer, ByVal j As RightToLeft)
            If Count > 0 Then
                Item(i - 1).RightToLeft = j
            End If
        End Sub
        Public Sub Font(ByVal i As Integer, ByVal j As Font)
            If Count > 0 Then
                Item(i - 1).Font = j
            End If
        End Sub
        Public Sub Visible(ByVal i As Integer, ByVal j As Boolean)
            If Count > 0 Then
                Item(i - 1).Visible = j
            End If
        End Sub
        Public Sub Enabled(ByVal i As Integer, ByVal j As Boolean)
            If Count > 0 Then
                Item(i - 1).Enabled = j
            End If
        End Sub
        Public Sub [Checked](ByVal i As Integer, ByVal j As Boolean)
            If Count > 0 Then
                Item(i - 1).Checked = j
            End If
        End Sub
        ''' <summary>
        ''' When the collection is empty this returns False, the Boolean default of a Function that
        ''' ends without Return.
        ''' </summary>
        Public Function IsChecked(ByVal i As Integer) As Boolean
            If Count > 0 Then
                Return Item(i - 1).Checked
            End If
        End Function
        'This RadioButton fix is off-loaded to the PedBLUP form.
        Public Sub RadioButtonClick(ByVal Sender As System.Object, ByVal e As System.EventArgs)
            ' The Name and the integer Tag identify the clicked button to the form.
            PedBLUP.RadioButtonFix(DirectCast(Sender, RadioButton).Name, _
                 CInt(DirectCast(Sender, RadioButton).Tag))
        End Sub
        Public Sub RadioButtonChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        End Sub
        Private ReadOnly ContainerControl As GroupBox
    End Class
End Module
End Namespace
