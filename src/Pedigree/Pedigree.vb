Namespace Pedigree
''' <summary>
''' Main window. All drawing goes into the off-screen BitmapPed, which Paint copies to PedPic. The
''' mouse handlers drive selection of relatives and box zooming.
''' </summary>
Public Class Pedigree

    ''' <summary>
    ''' End stops the whole process at once, so every other open window goes with this form and no
    ''' further closing handlers run.
    ''' </summary>
    Private Sub Pedigree_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        End
    End Sub

    ''' <summary>
    ''' The bitmaps, pens and colours are all set up before any command-line file is processed near
    ''' the end.
    ''' </summary>
    Private Sub Pedigree_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Pedigree Viewer"          'so that we can delete version from
        'the form title bar if that's what we want (in program code).

        Printing = 0
        ' KeyDown and KeyUp on the form must see keys even when PedPic or a tool strip has focus,
        ' because CurrentKeyPressed is read on mouse clicks and menu picks for the digit and Shift
        ' tests.
        Me.KeyPreview = True    'dictates that keyboard events are registered first by the form
        'we redefine this as necessary, depending on whether a Form is active, etc
        MyPath = My.Computer.FileSystem.CurrentDirectory + "\"
        MyOpenFilePath = MyPath

        'Here, make use of Visual Basic's Command function.  This will either be empty (""), or will be the
        'filename selected using a right-mouse-click on a filename and "Open with".  Whether or not
        '   Pedigree
        'is listed in the "Open with" program list depends on whether or not the install routine created
        'in registry in the HKEY_CLASSES_ROOT part of the registry database:
        '       Pedigree.ped
        'and all the other extentions shown in the Setup routine under Associate files with Pedigree.
        Openedfile = Trim(Command())
        Dim Openlen As Integer, Loc As Integer
        Openlen = Len(Openedfile)
        AutoRunMateSel = 0  'as at 21 Nov 2011
        ' A trailing " M" after the file name is a switch. It is removed and AutoRunMateSel set,
        ' so mate selection opens once the file is processed. "herd.ped M" (length 10) gives
        ' Mid(..., 9, 2) = " M" and leaves "herd.ped". The length test keeps the Mid start
        ' position at 2 or more.
        If Len(Openedfile) > 2 Then
            If Mid(Openedfile, Openlen - 1, 2) = " M" Then
                Openedfile = Mid(Openedfile, 1, Openlen - 2)
                AutoRunMateSel = 1
            End If
        End If
        ' A name with no backslash anywhere is taken as relative to the start-up directory. Any
        ' name containing one, including a relative "sub\herd.ped", is used as given.
        Loc = 0
        For Q = 1 To Len(Openedfile)
            If Mid(Openedfile, Q, 1) = "\" Then Loc = 1
        Next
        If Loc = 0 And Not Openedfile = "" Then Openedfile = MyOpenFilePath & Openedfile

        'set up graphics bitmap and graphics canvases

        BitmapPed = New Bitmap(PedPic.Width, PedPic.Height, PedPic.CreateGraphics)
        ' The copy bitmap matches BitmapPed in size; Resize recreates both together.
        BitmapPedCopy = New Bitmap(PedPic.Width, PedPic.Height, PedPic.CreateGraphics)
        GraphPed = Graphics.FromImage(BitmapPed)
        GraphPedCopy = Graphics.FromImage(BitmapPedCopy)
        ' The same dark background is used when Display All clears the full pedigree.
        GraphPed.Clear(Color.FromArgb(0, 0, 64))
        PicH = PedPic.Height
        PicW = PedPic.Width


        'set up margin defaults
        MarginL = 0.1!
        ' These defaults are repeated in the Ctrl reset of the margin button; keep both in step.
        MarginR = 0.15!
        MarginT = 0.05!
        MarginB = 0.1!


        'set up Tooltip
        HoldStr = "Adjust margins:" + Chr(13)
        HoldStr = HoldStr + "L & R click to increase L & R margins" + Chr(13)
        HoldStr = HoldStr + "Hold Shift to decrease margins" + Chr(13)
        HoldStr = HoldStr + "Hold Alt to alter Top and Bottom" + Chr(13)
        HoldStr = HoldStr + "Hold Ctrl to reset"
        ' The text describes the modifier keys read by the margin button's MouseDown handler; keep
        ' the two in step.
        ToolStripButEditMargins.ToolTipText = HoldStr

        HoldStr = "Display Whole Pedigree" + Chr(13)
        HoldStr = HoldStr + "Left click to display just the optimised part-pedigree" + Chr(13)
        HoldStr = HoldStr + "Also press a Shift key to reload original full pedigree"
        ToolStripButDisplayAll.ToolTipText = HoldStr

        ' Each array runs 0 to 255 so an index can serve directly as a colour channel value;
        ' Color.FromArgb rejects anything outside that range.
        ReDim myPenGray(255)            'allowing for use in original colors (as for sires, dams, etc)
        ReDim myPenBluePurple(255)      'allowing for "on merit" shading
        ReDim myPenRedYellow(255)       'allowing for degree of inbreeding from red (0) to yellow (max inbreeding)
        ReDim myPenRed(255)
        ReDim myPenGreen(255)
        ReDim myPenBlue(255)
        ReDim myPenYellow(255)
        ReDim myBrushRed(255)
        ' myPenRed(128) is RGB(128, 0, 0) at width 2. The gray pens are width 5 and the shading
        ' pens width 1.
        For Lp = 0 To 255
            myPenGray(Lp) = New Pen(Color.FromArgb(Lp, Lp, Lp), 5)
            myPenRed(Lp) = New Pen(Color.FromArgb(Lp, 0, 0), 2)
            myPenGreen(Lp) = New Pen(Color.FromArgb(0, Lp, 0), 2)
            myPenBlue(Lp) = New Pen(Color.FromArgb(0, 0, Lp), 2)
            myPenYellow(Lp) = New Pen(Color.FromArgb(Lp, Lp, 0), 2)
            myPenBluePurple(Lp) = New Pen(Color.FromArgb(Lp, 0, 255), 1)
            myPenRedYellow(Lp) = New Pen(Color.FromArgb(Lp, Lp, 0), 1)
            myBrushRed(Lp) = New SolidBrush(Color.FromArgb(Lp, 0, 0))
        Next

        ' PedPic's colours are copied just below, so this call has to come first.
        LoadColors()             'NB the reading of the Back- and Force-Ground colours is done here

        selectedbackcolor = PedPic.BackColor
        selectedforecolor = PedPic.ForeColor
        viewedit = "notepad.exe"
        Displaymode = "all"
        ' colorshade is toggled by multiplying by -1, so it must stay 1 or -1; a 0 would never
        ' switch on.
        colorshade = -1              'i.e colorshade = off
        ' Zooming works as a small state machine: 0 no zoom, 1 armed and waiting for a press, 2
        ' button down at Xstart/Ystart, 3 a box has been drawn. MouseDown, MouseMove and MouseUp
        ' each act only in their own state.
        Zooming = 0
        AutoRefresh = True
        AutoRefreshSettingOverridden = False


        Me.WindowState = FormWindowState.Normal


        'here, we process any command file ...
        If Openedfile <> "" Then
            ' Passes 0, unlike the Shift reload on Display All, which passes 1 to skip the save
            ' prompt.
            ProcessPedFile(0)

            ' Mate selection is shown only after the pedigree has been read.
            If AutoRunMateSel = 1 Then
                MateSel.Refresh()
                MateSel.Show()
            End If

        End If

        ' The designer scales from a font width of 6, so 7 or more means an enlarged system font.
        ' The message is only a warning; loading carries on.
        If Me.CurrentAutoScaleDimensions.Width >= 7.0! Then
            'the normal system font size (short side) in MS 
            '   XP = 97
            '   Vista = 97
            '   Win 7 = 97
            'Pedigree windows forms (IDE) have similar settings but we also need:
            ' Form size large ~ 1920 x 1080
            'As at Jan 2014 betas of Win 8.1 show this as being largely over-ridden

            HoldStr = "Your system font scale appears to be larger than the Windows default."
            HoldStr = HoldStr + Chr(13) & Chr(10) & "Pedigree Viewer will operate, but you may find some text and controls are misaligned and/or hidden."
            HoldStr = HoldStr + Chr(13) & Chr(10) & Chr(13) & Chr(10) & "If you want to revert to normal scale you can try:"
            HoldStr = HoldStr + Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Win 7: Control Panel - Fonts - Change font size - Smaller: 100%(Default)"
            HoldStr = HoldStr + Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Vista: Control Panel - Personalization - Adjust font size (DPI) - Default scale (96 DPI)"
            HoldStr = HoldStr + Chr(13) & Chr(10) & Chr(13) & Chr(10) & "XP:    Control Panel - Display - Appearance - Font size: normal"

            MsgBox(HoldStr)
        End If

    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        OpenFile("Pedigree")
    End Sub

    ''' <summary>
    ''' FileIntention only chooses the filter first selected. Whether the file counts as Gedcom is
    ''' decided from its first line.
    ''' </summary>
    Public Sub OpenFile(ByVal FileIntention As String)   'expecting "Pedigree" or "Gedcom"
        'function extracted from Sub Pedigree_Load 21 Feb 2011
        OpenPedDialog.Filter = "Pedigree files (*.ped; *.txt; *.dat; *.csv)|*.ped; *.txt; *.dat; *.csv" + _
            "|Gedcom files (*.ged)|*.ged" + _
            "|All files (*.*)|*.*"
        OpenPedDialog.InitialDirectory = MyOpenFilePath
        'set the correct index into the file dialog file type array
        If FileIntention = "Pedigree" Then
            OpenPedDialog.FilterIndex = 1
        Else
            OpenPedDialog.FilterIndex = 2
        End If

        'Call the showDialog method to show the dialog box.
        If OpenPedDialog.ShowDialog() <> DialogResult.OK Then Exit Sub

        'Define a string variable to store the file name.
        Dim strFilename As String
        strFilename = OpenPedDialog.FileName

        'test to see if the selected file can be opened (similar to old ReadPedFile function
        If strFilename <> "" Then
            ' The file is opened only to prove it can be read. Finally closes file number 1
            ' whether or not the open succeeded, and a failure ends the open with a message.
            Try
                FileOpen(1, strFilename, OpenMode.Input)
            Catch e As Exception
                MsgBox("Error opening file.")
                Exit Sub
            Finally
                FileClose(1)
            End Try
        Else
            Beep()
            Exit Sub
        End If
        'Copy the selected path to a global variable
        MyOpenFilePath = Mid(OpenPedDialog.FileName, 1, Len(OpenPedDialog.FileName) - Len(OpenPedDialog.SafeFileName))
        'Copy the selected file to a global variable
        Openedfile = OpenPedDialog.FileName 'Set the first Variable to the Fully Qualified Path
        'Now try to read the first line of the file, as we need to determine if this is going to be a pedigree 
        'file or a gedcom file    NB This is very similar to the read routine used in ProcessPedFile ()
        FileOpen(1, Openedfile, OpenMode.Input)
        HoldStr = If(EOF(1), "", LineInput(1))  'an empty file has no first line
        ' Only a first line equal to "0 head", ignoring case and outer spaces, marks the file as
        ' Gedcom.
        If LCase(Trim(HoldStr)) = "0 head" Then
            Filetype = "Gedcom"             'must do "File -Convert Gedcom to Pedigree", then import the created pedigree file
        Else
            Filetype = "Pedigree"
        End If
        FileClose(1)
        'Copy the selected file to the Form text
        Me.Text = "Pedigree Viewer  " & Openedfile 'Set the Form Caption to the File Path

        ProcessPedFile(0)

        If Zooming > 0 Then ZoomOut(0)               'i.e. 1 or 2    'we're about to reload a (new) pedigree, so reload the whole ped & recalc graph sizes etc
        ' The thumbnail belongs to the previous pedigree, so it is hidden.
        If ZoomThumb.Visible Then ZoomThumb.Hide()
    End Sub

    Public Sub FontScreenEdit()
        'we use this one place ONLY, because we have two buttons and two menu items calling it !

        FontScreenDialog.Font = ScreenFont
        FontScreenDialog.ShowColor = True
        If FontScreenDialog.ShowDialog() <> DialogResult.OK Then Exit Sub

        ScreenFont = FontScreenDialog.Font
        ' CInt rounds halves to even, so 8.5 becomes 8 and 9.5 becomes 10.
        ScreenFontSize = CInt(ScreenFont.Size)


        ' offxy must run after the font changes and before the redraw.
        offxy(offx, offy, offyup)

        If AutoRefresh Then ReFreshPed()

    End Sub

    Private Sub OpenGedcomFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenGedcomFileToolStripMenuItem.Click
        OpenFile("Gedcom")
    End Sub



    Private Sub PedPic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PedPic.MouseDown

        If Zooming = 1 Then
            Xstart = e.X
            Ystart = e.Y
            'NB Note that here, to <successfully> draw even a horizontal or vertical line, we have to
            ' - initialise Xold and Yold to Xstart and Ystart
            '   because these are the co-ords used to draw the very LAST possible co-ords
            Xold = e.X
            Yold = e.Y
            Zooming = 2
        ElseIf Zooming = 0 Then

            'first, to see if we're forcing degrees of relationships !!!!

            ' mousebut is 1 for left, 2 for right and 0 for any other button; shifted and
            ' controled are 0 or 1.
            Dim mousebut As Integer, shifted As Integer, controled As Integer
            mousebut = 0
            If e.Button = MouseButtons.Left Then mousebut = 1
            If e.Button = MouseButtons.Right Then mousebut = 2
            shifted = 0
            controled = 0
            ' -1 means no digit key is held. Only the top-row digit keys count; keypad digits
            ' leave it at -1.
            RelDegrees = -1
            If (Control.ModifierKeys And Keys.Shift) Then shifted = 1
            If (Control.ModifierKeys And Keys.Control) Then controled = 1
            If (Control.ModifierKeys And Keys.Alt) Then
                HoldingNow = True
            Else
                HoldingNow = False
            End If
            If CurrentKeyPressed = Keys.D0 Then RelDegrees = 0
            If CurrentKeyPressed = Keys.D1 Then RelDegrees = 1
            If CurrentKeyPressed = Keys.D2 Then RelDegrees = 2
            If CurrentKeyPressed = Keys.D3 Then RelDegrees = 3
            If CurrentKeyPressed = Keys.D4 Then RelDegrees = 4
            If CurrentKeyPressed = Keys.D5 Then RelDegrees = 5
            If CurrentKeyPressed = Keys.D6 Then RelDegrees = 6
            If CurrentKeyPressed = Keys.D7 Then RelDegrees = 7
            If CurrentKeyPressed = Keys.D8 Then RelDegrees = 8
            If CurrentKeyPressed = Keys.D9 Then RelDegrees = 9

            PartpedigreePrepare(e.X, e.Y, mousebut, shifted, controled)
        End If

    End Sub


    Private Sub Pedigree_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        LastKeyPressed = e.KeyCode
        ' LastKeyPressed keeps its value after release, while CurrentKeyPressed is cleared on any
        ' KeyUp.
        CurrentKeyPressed = e.KeyCode
    End Sub

    Private Sub Pedigree_Keyup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Releasing any key clears it, even if a digit is still held down.
        CurrentKeyPressed = Keys.None
    End Sub

    ''' <summary>
    ''' All drawing goes to BitmapPed and painting only copies it, so the picture survives being
    ''' covered and uncovered.
    ''' </summary>
    Private Sub PedPic_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PedPic.Paint
        e.Graphics.DrawImage(BitmapPed, 0, 0)
    End Sub

    Private Sub Pedigree_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' Resize events before FormLoadDone is 1 are ignored, as are minimizing ones.
        If FormLoadDone <> 1 Then Exit Sub
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        ' Any error jumps to the end, skipping the redraw and thumbnail setup. If a new bitmap
        ' cannot be created, the old one stays in place.
        On Error GoTo L0
        'Assume that if Onerror is tripped, then the error is an Area-negative error
        'because the window has been resized to many times smaller than the screen
        'Resizing to const 100 * 100 does not avoid all errors, so:
        PicH = PedPic.Height
        PicW = PedPic.Width

        'Create New Bitmaps 
        Dim OldSurfaces() As IDisposable = {GraphPed, BitmapPed, GraphPedCopy, BitmapPedCopy}
        Dim ScreenGraph As Graphics = PedPic.CreateGraphics
        BitmapPed = New Bitmap(PicW, PicH, ScreenGraph)
        GraphPed = Graphics.FromImage(BitmapPed)

        BitmapPedCopy = New Bitmap(PicW, PicH, ScreenGraph)
        GraphPedCopy = Graphics.FromImage(BitmapPedCopy)
        ' The old bitmaps and their graphics are released only once both new ones stand.
        ScreenGraph.Dispose()
        For Each OldSurface As IDisposable In OldSurfaces
            OldSurface.Dispose()
        Next

        'Set the scaling

        Normalscale()


        ' The thumbnail zoom box is cleared, since it was measured for the old size.
        x1t = 0
        x2t = 0
        y1t = 0
        y2t = 0

        If AutoRefresh Then ReFreshPed()

        ZoomThumbSetup()
L0:
999:
    End Sub

    Private Sub ToolStripButOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButOpenFile.Click
        OpenFile("Pedigree")
    End Sub

    Private Sub ToolStripButCollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButCollapse.Click
        Collapse()
        If AutoRefresh Then ReFreshPed()
    End Sub

    Private Sub ToolStripButSpread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButSpread.Click
        spreadPedigree()
        If AutoRefresh Then ReFreshPed()
    End Sub

    Private Sub ToolStripButDisplayAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButDisplayAll.Click

        If PedShown = "full" Then
            If Printing = 0 Then GraphPed.Clear(Color.FromArgb(0, 0, 64))
            Displaymode = "all"
            RefreshPedZoom(0)
        ElseIf PedShown = "part" Then

            Displaymode = "all"
            ZoomOut(1)

            ' Shift is read from CurrentKeyPressed, so it depends on the form's key tracking
            ' rather than ModifierKeys.
            If CurrentKeyPressed = Keys.ShiftKey Then
                ProcessPedFile(1)       'sends 1 to avoid prompting Do you want to save ....... ?
            Else
                ReFreshPed()
            End If
        End If

        If PedStats.Visible Then Statistics()

    End Sub

    Private Sub ToolStripButZoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButZoom.Click
        ZoomIn()
    End Sub

    Private Sub ToolStripButZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButZoomOut.Click
        ZoomOut(1)
    End Sub

    Private Sub ToolStripButColorMerit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButColorMerit.Click
        colorshade = -1 * colorshade
        If colorshade = 1 Then
            ToolStripButColorMerit.Text = "Remove shading"
        Else
            ToolStripButColorMerit.Text = "Shade numerical fields on merit"
        End If
        FindShade()
        If AutoRefresh Then ReFreshPed()
    End Sub

    Private Sub ToolStripButOptimise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButOptimise.Click
        ' remove links between sibs by rearranging pedigree
        If Displaymode = "all" Then
            SwapParents()
            If AutoRefresh Then ReFreshPed()
        Else
            Reload()        'reload original pedigree (ie without selection criteria)
            If PedStats.Visible Then Statistics()
        End If

    End Sub


    Private Sub ToolStripLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLines.Click
        arcs = 0           'Straightlines only
        If AutoRefresh Then ReFreshPed()
    End Sub

    Private Sub ToolStripArcs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripArcs.Click
        arcs = 2      'ARCS UNLESS SIBS ADJACENT ON SAME HORIZONTAL LINE
        If AutoRefresh Then ReFreshPed()
    End Sub

    Private Sub NoLinksShownToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoLinksShownToolStripMenuItem.Click
        'Sub Arcs now provides an option to not show links at all
        arcs = -1
        If AutoRefresh Then ReFreshPed()
    End Sub

    Private Sub ToolStripSomeArcs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSomeArcs.Click
        arcs = 1 'USE INTERMEDIATE STRAIGHT LINES INVOLVING INTERMEDIATE TIERS
        If AutoRefresh Then ReFreshPed()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Disposing the window disposes its controls, then Pedigree_Disposed ends the program. A
        ' control left to the finalizer at the End fails under Mono, as GDI+ is gone by then.
        Me.Dispose()
    End Sub


    Private Sub ToolStripButShowDataIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButShowDataIn.Click
        MyDataIn.Show()
    End Sub

    Private Sub ToolStripButChooseFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButChooseFields.Click
        MyFieldChooser.FillBox()
        MyFieldChooser.Show()
    End Sub

    Private Sub ToolStripButFieldKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButFieldKey.Click
        If MyFieldKey.Visible Then Exit Sub
        MyFieldKey.Show()
    End Sub

    Private Sub ToolStripButLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButLeft.Click
        MoveProband(-1)
    End Sub

    Private Sub ToolStripButRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButRight.Click
        MoveProband(1)
    End Sub


    Private Sub InputFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputFileToolStripMenuItem.Click
        ' Notepad is started and left running; the viewer does not wait for it.
        Dim proc As New Process
        proc.StartInfo.CreateNoWindow = False
        proc.StartInfo.UseShellExecute = False
        proc.StartInfo.FileName = "notepad.exe"
        proc.StartInfo.Arguments = """" & Openedfile & """"
        proc.Start()

        Application.DoEvents()
    End Sub

    Private Sub ToolStripMenuItemNdegree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemNdegree.Click


        'this routine provided in case the user is using menus with a touch screen etc!

        '           code modified from PedPic_MouseDown 11 July 09
        Application.DoEvents()          'allow capture of any numeric key set before this Sub called
        '                               by using the menu item (rather than the amplifying right-mouse process)

        'see if we're forcing degrees of relationships !!!!

        RelDegrees = -1
        If CurrentKeyPressed = Keys.D0 Then RelDegrees = 0
        If CurrentKeyPressed = Keys.D1 Then RelDegrees = 1
        If CurrentKeyPressed = Keys.D2 Then RelDegrees = 2
        If CurrentKeyPressed = Keys.D3 Then RelDegrees = 3
        If CurrentKeyPressed = Keys.D4 Then RelDegrees = 4
        If CurrentKeyPressed = Keys.D5 Then RelDegrees = 5
        If CurrentKeyPressed = Keys.D6 Then RelDegrees = 6
        If CurrentKeyPressed = Keys.D7 Then RelDegrees = 7
        If CurrentKeyPressed = Keys.D8 Then RelDegrees = 8
        If CurrentKeyPressed = Keys.D9 Then RelDegrees = 9

        ' Any top-row digit, including 0, passes this check.
        If RelDegrees < 0 Then
            MsgBox("To display relatives up to the Nth degree, hold down the appropriate numerical key while selecting this menu item (or while Clicking Left on the display)." & Chr(13) & Chr(13) & _
            "Accepted values of N are 1 to 9.  Do not use the numerical keypad.   Hold the key down BEFORE selecting the top-level View menu.")
            Exit Sub
        End If

        Displaymode = "NDeg" 'parents, grandparents, progeny etc out to N deg 
        PartPedigree()

    End Sub


    Private Sub Activitybox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Activitybox.Click

    End Sub

    Private Sub ReselectProbandToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReselectProbandToolStripMenuItem.Click
        Displaymode = "1stDeg" 'parents, progeny and siblings only
        PartPedigree()
    End Sub

    Private Sub ToolStripMenuItemParentsAndProgeny_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemParentsAndProgeny.Click
        Displaymode = "1stDeg" 'parents, progeny and siblings only
        PartPedigree()
    End Sub

    Private Sub ToolStripMenuItemAncestors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemAncestors.Click
        Displaymode = "Ancestors" 'parents, grandparents, etc up to 9 generations up
        PartPedigree()
    End Sub

    Private Sub ToolStripMenuItemDescendants_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemDescendants.Click
        Displaymode = "Descendants"             'progeny, grandprogeny, etc up to 9 generations down
        PartPedigree()
    End Sub

    Private Sub AncDecToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AncDecToolStripMenuItem.Click
        Displaymode = "Anc&Dec"             'ancestors and descendants
        PartPedigree()
    End Sub

    Private Sub AllRelativesCtrlShiftRightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllRelativesCtrlShiftRightToolStripMenuItem.Click
        Displaymode = "AllRels"         'includes all members of common families - lateral and vertical
        RelDegrees = -1
        PartPedigree()
    End Sub

    Private Sub ToolStripMenuItem2Degree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2Degree.Click
        Displaymode = "2ndDeg"          'all relatives where there are at most 2 links common to the selected individual
        PartPedigree()
    End Sub


    Private Sub PedPic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PedPic.MouseMove

        Static busy As Boolean
        Dim i As Integer, j As Integer
        Dim Colortemp As Color

        If FormLoadDone = 0 Then Exit Sub 'can't do this until after Pedigree_Load event has completed !!

        ' busy stops a second move event from drawing while an earlier one is still in the pixel
        ' loops or a refresh.
        If busy Then
            Exit Sub
        End If

        'track optimise and write lw/fn of parent below mouse
        If Zooming < 1 Then
            If Displaymode = "all" And Highlighting Then highlightdisp(e.X, e.Y)
            Exit Sub
        End If

        'if we get here, we're in the process of zooming
        'mouse button must still be down
        busy = True
        If Zooming < 2 Then
            busy = False
            Exit Sub
        End If
        ' Zooming drops to 1 here and reaches 3 only if the pointer is inside the picture. Leaving
        ' the picture keeps it at 1, so the next move exits early and MouseUp ignores the drag;
        ' the user has to press again.
        Zooming = 1 'ok we've zoombox define. active mouse move

        ' The strict bounds keep GetPixel and SetPixel inside the bitmap, whose valid columns run
        ' 0 to PicW - 1.
        If e.X > 0 And e.X < PicW And e.Y > 0 And e.Y < PicH Then

            'remove previous box
            'since previous box has already been redrawn
            For i = Xstart To Xold
                Colortemp = BitmapPed.GetPixel(i, Yold)
                ' Subtracting the ARGB value from this fixed constant undoes itself. Applying it a
                ' second time returns the pixel to its earlier colour, which is how the old box is
                ' erased below before the new one is drawn.
                Colortemp = Color.FromArgb(&HFEFFFFFF - Colortemp.ToArgb)
                BitmapPed.SetPixel(i, Yold, Colortemp)

                Colortemp = BitmapPed.GetPixel(i, Ystart)
                Colortemp = Color.FromArgb(&HFEFFFFFF - Colortemp.ToArgb)
                BitmapPed.SetPixel(i, Ystart, Colortemp)
            Next
            For j = Ystart To Yold
                Colortemp = BitmapPed.GetPixel(Xold, j)
                Colortemp = Color.FromArgb(&HFEFFFFFF - Colortemp.ToArgb)
                BitmapPed.SetPixel(Xold, j, Colortemp)

                Colortemp = BitmapPed.GetPixel(Xstart, j)
                Colortemp = Color.FromArgb(&HFEFFFFFF - Colortemp.ToArgb)
                BitmapPed.SetPixel(Xstart, j, Colortemp)
            Next


            ' draw new box
            For i = Xstart To e.X
                Colortemp = BitmapPed.GetPixel(i, e.Y)
                Colortemp = Color.FromArgb(&HFEFFFFFF - Colortemp.ToArgb)
                BitmapPed.SetPixel(i, e.Y, Colortemp)

                Colortemp = BitmapPed.GetPixel(i, Ystart)
                Colortemp = Color.FromArgb(&HFEFFFFFF - Colortemp.ToArgb)
                BitmapPed.SetPixel(i, Ystart, Colortemp)
            Next
            For j = Ystart To e.Y
                Colortemp = BitmapPed.GetPixel(e.X, j)
                Colortemp = Color.FromArgb(&HFEFFFFFF - Colortemp.ToArgb)
                BitmapPed.SetPixel(e.X, j, Colortemp)

                Colortemp = BitmapPed.GetPixel(Xstart, j)
                Colortemp = Color.FromArgb(&HFEFFFFFF - Colortemp.ToArgb)
                BitmapPed.SetPixel(Xstart, j, Colortemp)
            Next

            'display box
            Using g As Graphics = PedPic.CreateGraphics
                g.DrawImage(BitmapPed, 0, 0)
            End Using
            'keep track of old co-ord
            Xold = e.X
            Yold = e.Y
            Zooming = 3 'active zoom box
        Else
            If AutoRefresh Then ReFreshPed()
        End If
        busy = False

    End Sub

    Private Sub PedPic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PedPic.MouseUp


        If Zooming < 3 Then
            If Zooming = 2 Then Zooming = 1 'a click with no drag leaves zoom mode armed, not drawing
            Exit Sub 'can't zoom without active zoompic)
        End If

        'could forget ending because of above test but we'll be good housekeepers
        PedPic.CreateGraphics.DrawImage(BitmapPed, 0, 0)

        ' xbot and xtop are the xmarcx that acommodates the full pedigree
        ' ZoomLevel is used as the stopper so only has only a single meaning!
        ' x1-x2 vary the current zoom level, which in turn is determined from zoomlevel


        ' record zoom box area in thumbnail
        Dim x1Z As Single
        ' Pixel to world, then world to thumbnail pixels. With x1 = 0, x2 = 100, PicW = 500 and
        ' Xstart = 125 the world x is 25. With XbotN = 0, XdiffN = 100 and a 200-wide thumbnail,
        ' x1t = 50. "/" is floating-point division, so the pixel ratio is not truncated.
        x1Z = x1 + (x2 - x1) * Xstart / PicW
        x1t = ZoomThumb.Width * (x1Z - XbotN) / XdiffN

        x1Z = x1 + (x2 - x1) * Xold / PicW
        x2t = ZoomThumb.Width * (x1Z - XbotN) / XdiffN

        ' Screen y grows downward while world y grows upward, hence PicH - Ystart. With y1 = 0, y2
        ' = 40, PicH = 400 and Ystart = 100 the world y is 30. The thumbnail y is then measured
        ' down from YtopN.
        x1Z = y1 + (y2 - y1) * (PicH - Ystart) / PicH
        y1t = ZoomThumb.Height * (YtopN - x1Z) / YdiffN

        x1Z = y1 + (y2 - y1) * (PicH - Yold) / PicH
        y2t = ZoomThumb.Height * (YtopN - x1Z) / YdiffN

        'just in case drawing occurred in a weird direction
        ' we will fix the weirdness after we've scaled with a proper zoombox
        If x2t <= x1t Then x2t = x1t + 1
        If y2t <= y1t Then y2t = y1t + 1

        Dim boxminSingle As Single
        boxminSingle = 0.1

        ' We'll assume that x1-x2 inputs are correct
        Dim OldLeft As Single, OldRight As Single
        Dim NewLeft As Single, NewRight As Single
        Dim NewBot As Single, NewTop As Single
        OldLeft = x1
        OldRight = x2
        NewLeft = x1 + (x2 - x1) * (Xstart / PicW)
        NewRight = x1 + (x2 - x1) * (Xold / PicW)
        NewTop = y1 + (y2 - y1) * ((PicH - Yold) / PicH)
        NewBot = y1 + (y2 - y1) * ((PicH - Ystart) / PicH)


        'set x1 - x2 (boxminSingle width) to minimum sensible value
        If Math.Abs(NewRight - NewLeft) < boxminSingle Then
            x1 = (NewRight + NewLeft) / 2 - boxminSingle / 2
            x2 = (NewRight + NewLeft) / 2 + boxminSingle / 2
        Else
            x1 = NewLeft
            x2 = NewRight
        End If
        ' OldLeft and OldRight were captured before x1 and x2 were overwritten. ZoomLevel grows by
        ' the ratio of old to new width, so a width going from 100 to 25 multiplies it by 4.
        ZoomLevel = ZoomLevel * (OldRight - OldLeft) / (x2 - x1)

        'set y1 - y2 (boxminSingle width) to minimum sensible value
        If Math.Abs(NewBot - NewTop) < boxminSingle Then
            y1 = (NewBot + NewTop) / 2 - boxminSingle / 2
            y2 = (NewBot + NewTop) / 2 + boxminSingle / 2
        Else
            ' For a downward drag Yold is greater than Ystart, so NewTop is below NewBot and y1
            ' stays below y2 when PicScale receives them.
            y1 = NewTop
            y2 = NewBot
        End If

        'draw ped in zoombox range
        PicScale(x1, y1, x2, y2)
        ' Zooming is 0 during the redraw so mouse moves draw no box, and the zoom button stays
        ' disabled until the redraw ends. Zooming then returns to 1, leaving zoom mode armed for
        ' another box.
        Zooming = 0
        ToolStripButZoom.Enabled = False        'don't want to allow zoom in/out until pic refreshed
        ReFreshPed()                            'update image
        ToolStripButZoom.Enabled = True
        ZoomThumbCreate()
        Me.Focus()
        Zooming = 1

    End Sub

    Private Sub ShortenLongLinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShortenLongLinksToolStripMenuItem.Click
        SwapVertical(25)        'pass constant 25 to force swapping of both parents and kids
        If AutoRefresh Then ReFreshPed()
    End Sub

    Private Sub HighlightTargetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HighlightTargetToolStripMenuItem.Click
        ' This item has no CheckOnClick, so Checked is flipped here by hand together with
        ' Highlighting.
        If Not HighlightTargetToolStripMenuItem.Checked Then
            Highlighting = True
            HighlightTargetToolStripMenuItem.Checked = True             'this enables highlighting until this menu item is UNchecked
        Else
            HighlightTargetToolStripMenuItem.Checked = False
            Highlighting = False
            If AutoRefresh Then ReFreshPed()                           'remove any highlight arcs etc
        End If
    End Sub

    Private Sub SortLeftToRightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortLeftToRightToolStripMenuItem.Click
        If nobs = 0 Then
            Beep()
            MsgBox("No pedigree file opened !", MsgBoxStyle.Exclamation, "Pedigree Viewer")
            Exit Sub
        End If
        If NumFieldsShown > 1 Then
            Beep()
            MsgBox("Choose just one field to display, then sort", MsgBoxStyle.Exclamation, "Pedigree Viewer")
            Exit Sub
        End If
        ShellSort()
    End Sub


    Private Sub CheckForDuplicateIDsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForDuplicateIDsToolStripMenuItem.Click
        IdCheck()
    End Sub

    Private Sub CheckForBisexualityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForBisexualityToolStripMenuItem.Click
        BiSexCheck()
    End Sub


    Private Sub CoancestryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CoancestryToolStripMenuItem.Click
        If nobs = 0 Then
            Beep()
            Exit Sub
        End If

        PedCoan.Show()
        PedCoan.MemUseLostFocus()

    End Sub

    Private Sub InbreedingCoefficientsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InbreedingCoefficientsToolStripMenuItem.Click
        If nobs = 0 Then
            Beep()
            MsgBox("No input file opened !", MsgBoxStyle.Exclamation, Prod_name + " Viewer")
            Exit Sub
        End If
        inbonly = 1
        FileBLUPdump()

        ' The checked list is indexed from 0, hence InbField - 1. The redraw happens only if that
        ' field is currently displayed.
        If MyFieldChooser.clbFields.GetItemCheckState(InbField - 1) = CheckState.Checked And AutoRefresh Then ReFreshPed()

    End Sub

    Private Sub RunBLUPAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunBLUPAnalysisToolStripMenuItem.Click
        If nobs = 0 Then
            Beep()
            MsgBox("No input file opened !", MsgBoxStyle.Exclamation, Prod_name + " Viewer")
            Exit Sub
        End If
        ' BLUP is refused on a part-pedigree until it has been saved.
        If PedShown = "part" Then 'Can only run on a full pedigree
            Beep()
            MsgBox("Please save your part-pedigree before running BLUP on it", MsgBoxStyle.Exclamation, Prod_name + " Viewer")
            Exit Sub
        End If
        inbonly = 0
        PedBLUP.SetupControls()
        PedBLUP.Show()
    End Sub

    Private Sub AboutPedigreeViewerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutPedigreeViewerToolStripMenuItem.Click
        Dim Msgtext As String

        Msgtext = ""
        Msgtext = Msgtext & "                                 PEDIGREE VIEWER" & Chr(13) & Chr(13)
        Msgtext = Msgtext & "                                    Version 6.5f" & Chr(13) & Chr(13)
        Msgtext = Msgtext & "                                28 December 2015" & Chr(13)
        Msgtext = Msgtext & "                Copyright Alex and Sam Example" & Chr(13)
        Msgtext = Msgtext & "                               1990, 1994 - 2015." & Chr(13)
        Msgtext = Msgtext & "                                    'No liability'" & Chr(13) & Chr(13)
        Msgtext = Msgtext & "                    Bugs to:  bugs@pedviewer.example" & Chr(13) & Chr(13)
        Msgtext = Msgtext & "                          Latest version - start at:" & Chr(13)
        Msgtext = Msgtext & "                     http://pedviewer.example"
        MsgBox(Msgtext, MsgBoxStyle.ApplicationModal, "Pedigree Viewer")
    End Sub


    ''' <summary>
    ''' Keeps ZoomThumb 4 pixels in from the form's bottom-right corner whenever the form moves.
    ''' </summary>
    Private Sub Pedigree_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        ' position ZoomThumb in bottom right hand corner to provide most room for pedigree
        ZoomThumb.Left = Me.Right - ZoomThumb.Width - 4
        ZoomThumb.Top = Me.Bottom - ZoomThumb.Height - 4
    End Sub

    Private Sub SaveSequentialIDFiletxtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSequentialIDFiletxtToolStripMenuItem.Click
        Dim Response As Integer

        ' Here NumFields, not nobs, is the test for an open file.
        If NumFields < 1 Then
            Beep()
            MsgBox("No pedigree file opened !")
            Exit Sub
        End If
        HoldStr = "This will create a tab-delimited *_SEQ.* file of sequential ID's (indices):" & Chr(13) & Chr(13)
        HoldStr = HoldStr + "Index, SireIndex, DamIndex, ID, <plus other fields>" & Chr(13) & Chr(13)
        HoldStr = HoldStr + "A header line will be included." & Chr(13) & Chr(13)
        HoldStr = HoldStr + "NB:  Inbreeding coefficients will all be zero if you have not already calculated these (Tools menu)." & Chr(13)
        Response = MsgBox(HoldStr, MsgBoxStyle.OkCancel, "Dump sequential ID file ...")
        If Response <> MsgBoxResult.Ok Then Exit Sub
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        FileDump(0)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub SaveSequentialIDFilecsvToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSequentialIDFilecsvToolStripMenuItem.Click
        Dim Response As Integer

        If NumFields < 1 Then
            Beep()
            MsgBox("No pedigree file opened !")
            Exit Sub
        End If
        HoldStr = "This will create a comma-delimited *_SEQ.csv file of sequential ID's (indices):" & Chr(13) & Chr(13)
        HoldStr = HoldStr + "Index, SireIndex, DamIndex, ID, <plus other fields>" & Chr(13) & Chr(13)
        HoldStr = HoldStr + "A header line will be included, so that you can open this file in Pedigree Viewer." & Chr(13) & Chr(13)
        HoldStr = HoldStr + "NB:  Inbreeding coefficients will all be zero if you have not already calculated these (Tools menu)." & Chr(13)
        Response = MsgBox(HoldStr, MsgBoxStyle.OkCancel, "Dump sequential ID file ...")
        If Response <> MsgBoxResult.Ok Then Exit Sub
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        FileDump(1)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Public Sub FileDump(ByVal mode)       'mode = 0 for TXT, 1 for CSV
        Dim Lp As Integer, Lp2 As Integer
        If mode = 0 Then      'do TXT file
            ' The name drops the last four characters and inserts "_SEQ" before them:
            ' "C:\data\herd.ped" becomes "C:\data\herd_SEQ.ped". OpenMode.Output replaces any
            ' existing file of that name.
            FileOpen(1, Mid(Openedfile, 1, Len(Openedfile) - 4) + "_SEQ" + Mid(Openedfile, Len(Openedfile) - 3, 4), OpenMode.Output, OpenAccess.Write)
            HoldStr = "SeqID" + Chr(9) + "SeqSire" + Chr(9) + "SeqDam" + Chr(9) + "ID"
            ' Fields from 4 onward follow the four index and ID columns.
            For Lp = 4 To NumFields
                HoldStr = HoldStr + Chr(9) + FieldName(Lp)
            Next
            PrintLine(1, HoldStr)
            For Lp2 = 1 To nobs
                ' Str puts a leading space before a non-negative number, so the index columns hold
                ' " 5" rather than "5".
                Print(1, Str(Lp2) + Chr(9) + Str(seqsire(Lp2)) + Chr(9) + Str(seqdam(Lp2)) + Chr(9) + ID(Lp2) + Chr(9))
                For Lp = 4 To NumFields - 1
                    Print(1, Trim(Record(Lp2, Lp)) + Chr(9))
                Next
                PrintLine(1, Trim(Record(Lp2, NumFields)))
            Next
            FileClose(1)

        Else            'do CSV file
            ' Always ".csv" here: "herd.ped" gives "herd_SEQ.csv".
            FileOpen(1, Mid(Openedfile, 1, Len(Openedfile) - 4) + "_SEQ.csv", OpenMode.Output, OpenAccess.Write)
            HoldStr = "SeqID, SeqSire, SeqDam, ID"
            For Lp = 4 To NumFields
                HoldStr = HoldStr + ", " + FieldName(Lp)
            Next
            PrintLine(1, HoldStr)
            For Lp2 = 1 To nobs
                Print(1, Str(Lp2) + ", " + Str(seqsire(Lp2)) + ", " + Str(seqdam(Lp2)) + ", " + Trim(ID(Lp2)))
                For Lp = 4 To NumFields - 1
                    Print(1, ", " + Trim(Record(Lp2, Lp)))
                Next
                PrintLine(1, ", " + Trim(Record(Lp2, NumFields)))
            Next
            FileClose(1)
        End If

    End Sub

    Private Sub SaveBitmapFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBitmapFileToolStripMenuItem.Click
        ' "herd.ped" becomes "herd.bmp", written with the system's path separator. The image is
        ' whatever BitmapPed holds now, including any zoom box.
        BitmapPed.Save(Replace(Mid(Openedfile, 1, Len(Openedfile) - 3) + "bmp", "\", IO.Path.DirectorySeparatorChar), Imaging.ImageFormat.Bmp)
        MsgBox(Mid(Openedfile, 1, Len(Openedfile) - 3) + "bmp  saved")
    End Sub

    Private Sub ZoomOutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomOutToolStripMenuItem.Click
        ZoomOut(1)
    End Sub

    Private Sub ZoomInToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomInToolStripMenuItem.Click
        ZoomIn()
    End Sub


    Private Sub ToolStripButFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButFont.Click
        FontScreenEdit()
    End Sub

    Private Sub ToolStripButFontUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButFontUp.Click
        Dim NewScreenFontSize As Integer
        Dim HoldFont As Font


        ' One point up, rounded by CInt: 8.25 becomes 9.25 and then 9.
        NewScreenFontSize = CInt(ScreenFont.Size + 1)
        HoldFont = ScreenFont
        ScreenFont = New Font(HoldFont.Name, NewScreenFontSize, HoldFont.Style)


        ScreenFontSize = CInt(ScreenFont.Size)


        offxy(offx, offy, offyup)
        If AutoRefresh Then ReFreshPed()

    End Sub

    Private Sub ToolStripButFontDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButFontDown.Click
        Dim NewScreenFontSize As Integer
        Dim HoldFont As Font

        'don't let the screen font size shrink less than 1 point
        NewScreenFontSize = CInt(ScreenFont.Size - 1)
        ' Keeps the size at 1 when stepping down from a small size, e.g. 1.5 gives CInt(0.5) = 0.
        If NewScreenFontSize = 0 Then NewScreenFontSize = 1
        HoldFont = ScreenFont
        ScreenFont = New Font(HoldFont.Name, NewScreenFontSize, HoldFont.Style)


        ScreenFontSize = CInt(ScreenFont.Size)


        offxy(offx, offy, offyup)
        If AutoRefresh Then ReFreshPed()


    End Sub


    Private Sub AnSireToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnSireToolStripMenuItem.Click
        UseSireNote = False
        ' CheckOnClick has already flipped Checked when Click fires, so this reads the new state.
        If AnSireToolStripMenuItem.Checked = True Then UseSireNote = True
        If AutoRefresh Then ReFreshPed()

    End Sub

    Private Sub AnDamToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnDamToolStripMenuItem.Click
        UseDamNote = False
        ' CheckOnClick has already flipped Checked when Click fires, so this reads the new state.
        If AnDamToolStripMenuItem.Checked = True Then UseDamNote = True
        If AutoRefresh Then ReFreshPed()
    End Sub

    Private Sub UseTierInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseTierInfoToolStripMenuItem.Click
        UseTierCrit = False
        ' CheckOnClick has already flipped Checked when Click fires, so this reads the new state.
        If UseTierInfoToolStripMenuItem.Checked = True Then UseTierCrit = True
        ' Runs Setup rather than a redraw, regardless of AutoRefresh.
        Setup()
    End Sub

    Private Sub ToolStripButColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButColors.Click
        PedColour.ShowDialog()
        If AutoRefresh Then ReFreshPed()
    End Sub

    Private Sub HideIndToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideIndToolStripMenuItem.Click
        UseHideInd = False
        If HideIndToolStripMenuItem.Checked Then UseHideInd = True
        Setup()
    End Sub

    Private Sub ToolStripButFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButFind.Click
        PedFind.FillBox()
        PedFind.ShowDialog()
    End Sub

    Private Sub StatisticsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatisticsToolStripMenuItem.Click
        Statistics()
    End Sub

    Private Sub ColorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorsToolStripMenuItem.Click
        PedColour.ShowDialog()
        If AutoRefresh Then ReFreshPed()
    End Sub

    ''' <summary>
    ''' Any button turns automatic refreshing off when it is on. When it is off, a left click
    ''' refreshes once and a right click turns it back on before refreshing.
    ''' </summary>
    Private Sub ToolStripButRefresh_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripButRefresh.MouseDown
        If AutoRefresh Then
            ToolStripButRefresh.Text = "Refresh now. [Right-Click to reinstate automatic refreshing]"
            ToolStripButRefresh.Image = RefreshImg
            AutoRefresh = False
        Else
            If e.Button = MouseButtons.Right Then
                ToolStripButRefresh.Text = "Cancel automatic updating of pedigree display"
                ToolStripButRefresh.Image = CancelRefreshImg
                AutoRefresh = True
            End If
            ReFreshPed()
        End If

        ' Set on every press, whichever branch ran.
        AutoRefreshSettingOverridden = True     'we need to remember that the user changed the 
        'AutoRefresh setting and NOT restore it unless we change Part Pedigrees

    End Sub

    Private Sub ToolStripButEditMargins_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripButEditMargins.MouseDown
        Dim scale As Single, switchF As Integer, resetf As Integer, switch As Integer

        If nobs = 0 Then Exit Sub
        ' scale is half the mean margin. With the defaults (sum 0.4) one click moves a margin by
        ' 0.05.
        scale = (MarginL + MarginR + MarginT + MarginB) / 8
        ' change L R T B margins independently
        ' normal = scale * 1 e.g. click

        ' shift = reduce scale 
        If (Control.ModifierKeys And Keys.Shift) Then
            switchF = 1
        Else
            switchF = 0
        End If
        ' ctrl = reset margins to their defaults
        If (Control.ModifierKeys And Keys.Control) Then
            resetf = 1
        Else
            resetf = 0
        End If

        ' alt = change top and bottom margins
        If (Control.ModifierKeys And Keys.Alt) Then
            switch = 1
        Else
            switch = 0
        End If

        If switchF = 1 Then scale = -scale
        If switch = 1 Then
            If e.Button = MouseButtons.Left Then
                MarginT = MarginT + scale
                ' redistribute bottom 
                scale = MarginB * (1 + MarginB + MarginT + scale) / (1 + MarginB + MarginT) - MarginB
                MarginB = MarginB + scale     'top margin up, pedigree down
            ElseIf e.Button = MouseButtons.Right Then
                MarginB = MarginB + scale
                ' redistribute bottom 
                scale = MarginT * (1 + MarginB + MarginT + scale) / (1 + MarginB + MarginT) - MarginT
                MarginT = MarginT + scale   'bottom margin up, pedigree up
            End If
        Else
            If e.Button = MouseButtons.Left Then
                ' increase left margin
                MarginL = MarginL + scale
                ' redistribute right
                scale = MarginR * (1 + MarginR + MarginL + scale) / (1 + MarginR + MarginL) - MarginR
                MarginR = MarginR + scale
            ElseIf e.Button = MouseButtons.Right Then
                MarginR = MarginR + scale
                ' redistribute right
                scale = MarginL * (1 + MarginR + MarginL + scale) / (1 + MarginR + MarginL) - MarginL
                MarginL = MarginL + scale
            End If
        End If


        ' Ctrl is applied last, so it overrides any adjustment made above, whichever button was
        ' pressed.
        If resetf = 1 Then
            MarginL = 0.1!
            MarginR = 0.15!
            MarginT = 0.05!
            MarginB = 0.1!
        End If
        Normalscale()
        ' This redraw happens even when AutoRefresh is off.
        ReFreshPed()
    End Sub

    Private Sub MateSelectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MateSelectionToolStripMenuItem.Click
        MateSel.Refresh()
        MateSel.Show()
    End Sub

    Private Sub HelpContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpContentsToolStripMenuItem.Click
        Help.ShowHelp(Me, "Pedigree.chm", HelpNavigator.TableOfContents)
        'the help file MUST be in the same folder as the pedigree.exe file !
    End Sub

    Private Sub PrinterSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub VertcalAlignmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VertcalAlignmentToolStripMenuItem.Click
        SwapParents()
        If AutoRefresh Then ReFreshPed()
    End Sub

    Private Sub FindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindToolStripMenuItem.Click
        PedFind.FillBox()
        PedFind.ShowDialog()
    End Sub

    Private Sub PrunePedigreeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrunePedigreeToolStripMenuItem.Click
        ' 424 is the height at the designer's font width of 6 and is stretched in proportion, so a
        ' width of 7.5 gives 530.
        If PedPrune.CurrentAutoScaleDimensions.Width > 7.0! Then
            '       windowscale factor = PedPrune.CurrentAutoScaleDimensions.Width / 6.0!
            '           therefore dimensions have to be stretched by this factor
            PedPrune.Height = CInt(424.0! * PedPrune.CurrentAutoScaleDimensions.Width / 6.0!)
        Else
            PedPrune.Height = 424
        End If
        PedPrune.Show()

    End Sub

    Private Sub DisplayFieldsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisplayFieldsToolStripMenuItem.Click
        MyFieldChooser.FillBox()
        MyFieldChooser.Show()
    End Sub

    Private Sub SaveAPartpedigreeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAPartpedigreeToolStripMenuItem.Click
        SavePartPedigree()
    End Sub

End Class
End Namespace
