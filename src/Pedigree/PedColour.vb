' Lets the user choose line, text and background colours plus dashed-line flags for screen and
' printer pedigree drawings, previews them, and stores them as ARGB integers and booleans in an
' XML file in the startup folder. On load, InitColours reads the file through the lazily loaded
' XmlDoc property, falling back to built-in defaults for each section when any read fails;
' DrawPreview then draws a small sample family into an off-screen bitmap. Colour-picker and
' checkbox events set a shared changed flag and redraw. OK runs SaveNewColours, which writes all
' sixteen values only when that flag is set and then applies them to PedGlob.
Imports System.Xml
Namespace Pedigree
Public Class PedColour

    ''' <summary>
    ''' The same path is used for loading, creating and saving, so all three always refer to one
    ''' file.
    ''' </summary>
    Dim _xmlFile As String = Application.StartupPath & "/Ped_Colour_Cfg.xml"
    Dim _xmlDoc As XmlDocument

    ''' <summary>
    ''' The preview is drawn off-screen through PrevGraph into BitmapPrev, then copied to the
    ''' picture box; the Paint handler repaints from the same bitmap, so the preview survives being
    ''' covered.
    ''' </summary>
    Dim PrevGraph As Graphics
    Dim BitmapPrev As Bitmap

    ''' <summary>
    ''' Set by every picker and checkbox handler and by both default routines; SaveNewColours writes
    ''' the file only while this is True and then clears it.
    ''' </summary>
    Dim _isColourChanged As Boolean = False

    ''' <summary>
    ''' Screen dash flags: when True the matching pen gets a 6-on, 6-off dash pattern; when False it
    ''' is solid.
    ''' </summary>
    Dim DotMscr As Boolean
    Dim DotFscr As Boolean
    Dim DotMFscr As Boolean

    ''' <summary>
    ''' Printer counterparts of the screen dash flags, kept separately so each device can differ.
    ''' </summary>
    Dim DotMptr As Boolean
    Dim DotFptr As Boolean
    Dim DotMFptr As Boolean


    Private Sub PedColour_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The bitmap must exist before DrawPreview runs, and InitColours must run first because
        ' the preview reads the pickers and flags it fills.
        BitmapPrev = New Bitmap(pbPreviewScreen.Width, pbPreviewScreen.Height, pbPreviewScreen.CreateGraphics)
        PrevGraph = Graphics.FromImage(BitmapPrev)
        InitColours()
        DrawPreview()
    End Sub

    Private ReadOnly Property XmlDoc() As XmlDocument
        Get
            ' Loaded once and cached; CreateXMLFile sets the cache back to Nothing so the next
            ' access reloads the newly written file.
            If _xmlDoc Is Nothing Then
                _xmlDoc = New XmlDocument
                ' With no resolver, external DTDs or entities referenced by the file are not
                ' fetched while loading.
                _xmlDoc.XmlResolver = Nothing
                _xmlDoc.Load(_xmlFile)
            End If
            Return _xmlDoc
        End Get
    End Property

    Private Sub InitColours()
        Dim cnv As New ColorConverter
        ' Any failure here, whether a missing file (Load throws), a missing element
        ' (SelectSingleNode returns Nothing) or empty text (CInt fails), abandons the whole screen
        ' section and applies every screen default. Values are signed ARGB integers as written by
        ' ToArgb, for example opaque red is -65536.
        Try 'Look for colours  in configuration file
            cpMaleScreen.Colour = System.Drawing.Color.FromArgb(CInt(XmlDoc.SelectSingleNode("//colours/screen/male").InnerText))
            cpFemaleScreen.Colour = System.Drawing.Color.FromArgb(CInt(XmlDoc.SelectSingleNode("//colours/screen/female").InnerText))
            cpSelfingScreen.Colour = System.Drawing.Color.FromArgb(CInt(XmlDoc.SelectSingleNode("//colours/screen/self").InnerText))
            cpTextScreen.Colour = System.Drawing.Color.FromArgb(CInt(XmlDoc.SelectSingleNode("//colours/screen/text").InnerText))
            cpBgScreen.Colour = System.Drawing.Color.FromArgb(CInt(XmlDoc.SelectSingleNode("//colours/screen/bg").InnerText))


            ' CBool accepts the "True"/"False" text that Boolean.ToString writes on save.
            DotMscr = CBool(XmlDoc.SelectSingleNode("//colours/screen/dotm").InnerText)
            DotFscr = CBool(XmlDoc.SelectSingleNode("//colours/screen/dotf").InnerText)
            DotMFscr = CBool(XmlDoc.SelectSingleNode("//colours/screen/dotmf").InnerText)

        Catch ex As Exception
            ApplyScreenDefaults()
        End Try

        ' Handled separately from the screen block, so a failure there does not skip this one. If
        ' the screen defaults had to create a fresh file, this block reloads its empty elements,
        ' CInt fails, and the printer defaults apply too.
        Try
            cpMalePrinter.Colour = System.Drawing.Color.FromArgb(CInt(XmlDoc.SelectSingleNode("//colours/printer/male").InnerText))
            cpFemalePrinter.Colour = System.Drawing.Color.FromArgb(CInt(XmlDoc.SelectSingleNode("//colours/printer/female").InnerText))
            cpSelfingPrinter.Colour = System.Drawing.Color.FromArgb(CInt(XmlDoc.SelectSingleNode("//colours/printer/self").InnerText))
            cpTextPrinter.Colour = System.Drawing.Color.FromArgb(CInt(XmlDoc.SelectSingleNode("//colours/printer/text").InnerText))
            cpBgPrinter.Colour = System.Drawing.Color.FromArgb(CInt(XmlDoc.SelectSingleNode("//colours/printer/bg").InnerText))

            DotMptr = CBool(XmlDoc.SelectSingleNode("//colours/printer/dotm").InnerText)
            DotFptr = CBool(XmlDoc.SelectSingleNode("//colours/printer/dotf").InnerText)
            DotMFptr = CBool(XmlDoc.SelectSingleNode("//colours/printer/dotmf").InnerText)

        Catch ex As Exception
            ApplyPrinterDefaults()
        End Try
    End Sub

    ''' <summary>
    ''' Public entry point: fills this form's pickers and flags from the file and pushes them into
    ''' PedGlob. The pickers serve as the storage between the two steps.
    ''' </summary>
    Public Sub ApplyGlobalColours()
        'Read from confugration file
        InitColours()

        'Set global variables from configuration file
        SetGlobalColours()

    End Sub

    ''' <summary>
    ''' Builds the global screen pens from the pickers and flags. Of the printer settings, only the
    ''' male and female colours are copied. FindShade runs after those copies and before the
    ''' pedigree is refreshed.
    ''' </summary>
    Private Sub SetGlobalColours()
        PedGlob.myPenM = New System.Drawing.Pen(cpMaleScreen.Colour)                'Line colour
        If DotMscr Then
            ' Assigning DashPattern switches the pen to a custom dash; the 6 and 6 are dash and
            ' gap lengths in multiples of pen width.
            PedGlob.myPenM.DashPattern = New Single() {6, 6}
        Else
            PedGlob.myPenM.DashStyle = Drawing2D.DashStyle.Solid
        End If
        PedGlob.myPenF = New System.Drawing.Pen(cpFemaleScreen.Colour)  'As above
        If DotFscr Then
            PedGlob.myPenF.DashPattern = New Single() {6, 6}
        Else
            PedGlob.myPenF.DashStyle = Drawing2D.DashStyle.Solid
        End If
        PedGlob.myPenMF = New System.Drawing.Pen(cpSelfingScreen.Colour)  'As above
        If DotMFscr Then
            PedGlob.myPenMF.DashPattern = New Single() {6, 6}
        Else
            PedGlob.myPenMF.DashStyle = Drawing2D.DashStyle.Solid
        End If

        ' My.Forms returns the default instance of the Pedigree form, creating it if none exists
        ' yet.
        My.Forms.Pedigree.PedPic.ForeColor = cpTextScreen.Colour
        My.Forms.Pedigree.PedPic.BackColor = cpBgScreen.Colour

        PedGlob.myBrushBackground.Color = cpBgScreen.Colour            'Background colour
        PedGlob.myPenBG = New System.Drawing.Pen(cpBgScreen.Colour)   'In case colour changes

        PedGlob.printmc = cpMalePrinter.Colour
        PedGlob.printfc = cpFemalePrinter.Colour

        PedGlob.FindShade()

        PedGlob.ReFreshPed()

    End Sub

    Private Sub SaveNewColours()

        ' When nothing changed, no file is written and only FindShade runs.
        If _isColourChanged Then
            ' A file that lacks any of the sixteen elements is written afresh; all are set below.
            If XmlDoc.SelectNodes("/colours/screen/* | /colours/printer/*").Count < 16 Then IO.File.Delete(_xmlFile) : CreateXMLFile()

            ' SCREEN COLOUR SETTINGS 
            XmlDoc.SelectSingleNode("//colours/screen/male").InnerText = cpMaleScreen.Colour.ToArgb.ToString
            XmlDoc.SelectSingleNode("//colours/screen/female").InnerText = cpFemaleScreen.Colour.ToArgb.ToString
            XmlDoc.SelectSingleNode("//colours/screen/self").InnerText = cpSelfingScreen.Colour.ToArgb.ToString
            XmlDoc.SelectSingleNode("//colours/screen/text").InnerText = cpTextScreen.Colour.ToArgb.ToString
            XmlDoc.SelectSingleNode("//colours/screen/bg").InnerText = cpBgScreen.Colour.ToArgb.ToString
            XmlDoc.SelectSingleNode("//colours/screen/dotm").InnerText = DotMscr.ToString
            XmlDoc.SelectSingleNode("//colours/screen/dotf").InnerText = DotFscr.ToString
            XmlDoc.SelectSingleNode("//colours/screen/dotmf").InnerText = DotMFscr.ToString

            ' PRINTER COLOUR SETTINGS 
            XmlDoc.SelectSingleNode("//colours/printer/male").InnerText = cpMalePrinter.Colour.ToArgb.ToString
            XmlDoc.SelectSingleNode("//colours/printer/female").InnerText = cpFemalePrinter.Colour.ToArgb.ToString
            XmlDoc.SelectSingleNode("//colours/printer/self").InnerText = cpSelfingPrinter.Colour.ToArgb.ToString
            XmlDoc.SelectSingleNode("//colours/printer/text").InnerText = cpTextPrinter.Colour.ToArgb.ToString
            XmlDoc.SelectSingleNode("//colours/printer/bg").InnerText = cpBgPrinter.Colour.ToArgb.ToString
            XmlDoc.SelectSingleNode("//colours/printer/dotm").InnerText = DotMptr.ToString
            XmlDoc.SelectSingleNode("//colours/printer/dotf").InnerText = DotFptr.ToString
            XmlDoc.SelectSingleNode("//colours/printer/dotmf").InnerText = DotMFptr.ToString

            ' Save rewrites the whole document, including any elements the code does not read.
            XmlDoc.Save(_xmlFile)

            ' Applied after saving so the open pedigree shows the new settings at once.
            Me.SetGlobalColours()

            ' Cleared so a later OK without edits does not rewrite the file.
            _isColourChanged = False
        Else
            PedGlob.FindShade()
        End If

    End Sub

    ''' <summary>
    ''' Builds pens and a brush for whichever tab is selected, draws the sample, and copies it to
    ''' the picture box. Setting a checkbox here raises CheckedChanged only when its state differs
    ''' from the flag. The handler then stores the same value, marks the form changed, and calls
    ''' this method again, where the boxes now match so it goes no deeper.
    ''' </summary>
    Public Sub DrawPreview()

        Dim bgColour As System.Drawing.Color
        Dim pMale As Pen
        Dim pFemale As Pen
        Dim pMF As Pen
        Dim myBrushText As System.Drawing.Brush
        Dim myFontSmall As New Font("Verdana", 10)


        ' Layout example: female lines start at (30, 38) from x2*2 and y+y2, and end at y 189
        ' (ybot+d) at x 30, 115 and 185. Male lines start at x 185 (x2+x*2) and end at the same
        ' three points. The selfing line is vertical at x 265 (x*3+10).
        Dim y As Integer = 18
        Dim ybot As Integer = 195


        Dim d As Integer = -6
        Dim x2 As Integer = 15
        Dim y2 As Integer = 20

        Dim x As Integer = 85


        cbScrMaleDotted.Checked = DotMscr
        cbScrFemaleDotted.Checked = DotFscr
        cbScrSelfDotted.Checked = DotMFscr

        cbPtrMaleDotted.Checked = DotMptr
        cbPtrFemaleDotted.Checked = DotFptr
        cbPtrSelfDotted.Checked = DotMFptr

        ' Any tab other than "tabScreen" is previewed with the printer settings.
        If tabControlColour.SelectedTab.Name = "tabScreen" Then

            pFemale = New System.Drawing.Pen(cpFemaleScreen.Colour)                'Line colour
            If DotFscr Then
                pFemale.DashPattern = New Single() {6, 6}
            Else
                pFemale.DashStyle = Drawing2D.DashStyle.Solid
            End If

            pMale = New Pen(cpMaleScreen.Colour)
            If DotMscr Then
                pMale.DashPattern = New Single() {6, 6}
            Else
                pMale.DashStyle = Drawing2D.DashStyle.Solid
            End If

            pMF = New Pen(cpSelfingScreen.Colour)
            If DotMFscr Then
                pMF.DashPattern = New Single() {6, 6}
            Else
                pMF.DashStyle = Drawing2D.DashStyle.Solid
            End If

            myBrushText = New System.Drawing.SolidBrush(cpTextScreen.Colour)
            bgColour = cpBgScreen.Colour

        Else

            pFemale = New System.Drawing.Pen(cpFemalePrinter.Colour)               'Line colour
            pMale = New Pen(cpMalePrinter.Colour)
            pMF = New Pen(cpSelfingPrinter.Colour)
            pFemale.Dispose() : pMale.Dispose() : pMF.Dispose()

            pFemale = New System.Drawing.Pen(cpFemalePrinter.Colour)                'Line colour
            If DotFptr Then
                pFemale.DashPattern = New Single() {6, 6}
            Else
                pFemale.DashStyle = Drawing2D.DashStyle.Solid
            End If

            pMale = New Pen(cpMalePrinter.Colour)
            If DotMptr Then
                pMale.DashPattern = New Single() {6, 6}
            Else
                pMale.DashStyle = Drawing2D.DashStyle.Solid
            End If

            pMF = New Pen(cpSelfingPrinter.Colour)
            If DotMFptr Then
                pMF.DashPattern = New Single() {6, 6}
            Else
                pMF.DashStyle = Drawing2D.DashStyle.Solid
            End If

            myBrushText = New System.Drawing.SolidBrush(cpTextPrinter.Colour)
            bgColour = cpBgPrinter.Colour

        End If

        ' Clearing to the background first keeps earlier lines and text from showing through after
        ' a colour change.
        PrevGraph.Clear(bgColour)
        PrevGraph.DrawString("Mum", myFontSmall, myBrushText, 0 + x2, y)
        PrevGraph.DrawString("Dad", myFontSmall, myBrushText, x * 2, y)
        PrevGraph.DrawString("and", myFontSmall, myBrushText, 0 + x2, ybot)
        PrevGraph.DrawString("the", myFontSmall, myBrushText, x2 + x, ybot)
        PrevGraph.DrawString("kids!", myFontSmall, myBrushText, x * 2, ybot)
        PrevGraph.DrawString("Selfing", myFontSmall, myBrushText, x * 3 - x2, y)
        PrevGraph.DrawString("Kid", myFontSmall, myBrushText, x * 3, ybot)
        'For Females/Males
        PrevGraph.DrawLine(pFemale, x2 * 2, y + y2, x2 * 2, ybot + d)
        PrevGraph.DrawLine(pFemale, x2 * 2, y + y2, x2 * 2 + x, ybot + d)
        PrevGraph.DrawLine(pFemale, x2 * 2, y + y2, x2 + x * 2, ybot + d)

        PrevGraph.DrawLine(pMale, x2 + x * 2, y + y2, x2 * 2, ybot + d)
        PrevGraph.DrawLine(pMale, x2 + x * 2, y + y2, x2 * 2 + x, ybot + d)
        PrevGraph.DrawLine(pMale, x2 + x * 2, y + y2, x2 + x * 2, ybot + d)

        ' For Selfing
        PrevGraph.DrawLine(pMF, x * 3 + 10, y + y2, x * 3 + 10, ybot + d)

        ' Draws to the control at once; later repaints come from the Paint handler using the same
        ' bitmap.
        Using g As Graphics = pbPreviewScreen.CreateGraphics
            g.DrawImage(BitmapPrev, 0, 0)
        End Using
        ' Only the per-call font, brush and pens are disposed; PrevGraph and BitmapPrev live for
        ' the form's lifetime.
        myFontSmall.Dispose() : myBrushText.Dispose()
        pMale.Dispose() : pFemale.Dispose() : pMF.Dispose()

    End Sub

    ''' <summary>
    ''' This only creates the file if it is absent; an existing file with missing elements is
    ''' written afresh by SaveNewColours.
    ''' </summary>
    Private Sub ApplyScreenDefaults()
        'Check if config. file exists
        CreateXMLFile()

        cpMaleScreen.Colour = Drawing.Color.Red
        cpFemaleScreen.Colour = Drawing.Color.Yellow
        cpSelfingScreen.Colour = Drawing.Color.FromArgb(0, 192, 0)
        cpTextScreen.Colour = Drawing.Color.White
        cpBgScreen.Colour = Drawing.Color.FromArgb(0, 0, 64)
        ' Unlike the other colours, the global background brush changes immediately here, before
        ' any save.
        PedGlob.myBrushBackground.Color = Drawing.Color.FromArgb(0, 0, 64)
        DotMscr = False
        DotFscr = False
        DotMFscr = False

        ' Marked changed so that OK writes these defaults into the file.
        _isColourChanged = True
    End Sub

    ''' <summary>
    ''' Printer counterpart of ApplyScreenDefaults: it creates the file only if absent and marks the
    ''' form changed. It touches no global state.
    ''' </summary>
    Private Sub ApplyPrinterDefaults()

        'Check if config. file exists
        CreateXMLFile()

        cpMalePrinter.Colour = Drawing.Color.FromArgb(192, 0, 0)
        cpFemalePrinter.Colour = Drawing.Color.FromArgb(192, 192, 0)
        cpSelfingPrinter.Colour = Drawing.Color.FromArgb(192, 96, 0)
        cpTextPrinter.Colour = Drawing.Color.Black
        cpBgPrinter.Colour = Drawing.Color.White
        DotMptr = False
        DotFptr = False
        DotMFptr = False
        _isColourChanged = True
    End Sub

    ''' <summary>
    ''' Writes a skeleton with a colours root holding screen and printer, each with the same eight
    ''' empty children. Empty text makes the next InitColours fall back to defaults, which then mark
    ''' the form changed so that OK fills the file in.
    ''' </summary>
    Private Sub CreateXMLFile()
        If Not IO.File.Exists(_xmlFile) Then
            Dim newDoc As New XmlDocument
            Dim xroot, xscreen, xprinter, x1, x2, x3, x4, x5, x6, x7, x8 As XmlElement
            xroot = newDoc.CreateElement("colours")
            xscreen = newDoc.CreateElement("screen")
            xprinter = newDoc.CreateElement("printer")
            xroot.AppendChild(xscreen)
            xroot.AppendChild(xprinter)
            x1 = newDoc.CreateElement("male")
            x2 = newDoc.CreateElement("female")
            x3 = newDoc.CreateElement("self")
            x4 = newDoc.CreateElement("text")
            x5 = newDoc.CreateElement("bg")
            x6 = newDoc.CreateElement("dotm")
            x7 = newDoc.CreateElement("dotf")
            x8 = newDoc.CreateElement("dotmf")

            xscreen.AppendChild(x1)
            xscreen.AppendChild(x2)
            xscreen.AppendChild(x3)
            xscreen.AppendChild(x4)
            xscreen.AppendChild(x5)
            xscreen.AppendChild(x6)
            xscreen.AppendChild(x7)
            xscreen.AppendChild(x8)

            ' Clones are needed because an XML node can have only one parent; appending x1 again
            ' would move it out of screen.
            xprinter.AppendChild(x1.Clone)
            xprinter.AppendChild(x2.Clone)
            xprinter.AppendChild(x3.Clone)
            xprinter.AppendChild(x4.Clone)
            xprinter.AppendChild(x5.Clone)
            xprinter.AppendChild(x6.Clone)
            xprinter.AppendChild(x7.Clone)
            xprinter.AppendChild(x8.Clone)

            newDoc.AppendChild(xroot)
            newDoc.Save(_xmlFile)
            ' Only reached when a file was written; an existing file leaves the cached document
            ' untouched.
            _xmlDoc = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Closes without writing the file or touching PedGlob.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saving happens before closing so the pickers and flags still hold the user's choices.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        SaveNewColours()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Repaints from the bitmap rather than redrawing, so no pens are rebuilt on each paint.
    ''' </summary>
    Private Sub pbPreviewScreen_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbPreviewScreen.Paint
        e.Graphics.DrawImage(BitmapPrev, 0, 0)
    End Sub

    ''' <summary>
    ''' Switching tabs redraws because DrawPreview chooses screen or printer settings from the
    ''' selected tab.
    ''' </summary>
    Private Sub tabControlColour_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabControlColour.SelectedIndexChanged
        If tabControlColour.SelectedTab.Name = "tabPrinter" Then
            gbPrev.Text = "Preview Printer"
        Else
            gbPrev.Text = "Preview Screen"
        End If
        DrawPreview()
    End Sub

    ''' <summary>
    ''' One handler serves all ten pickers; any colour change marks the form changed and redraws.
    ''' </summary>
    Public Sub RefreshPreview() Handles cpMaleScreen.ColourChanged, cpFemaleScreen.ColourChanged, cpSelfingScreen.ColourChanged, cpTextScreen.ColourChanged, cpBgScreen.ColourChanged, _
                                 cpMalePrinter.ColourChanged, cpFemalePrinter.ColourChanged, cpSelfingPrinter.ColourChanged, cpTextPrinter.ColourChanged, cpBgPrinter.ColourChanged
        _isColourChanged = True
        DrawPreview()
    End Sub

    ''' <summary>
    ''' DrawPreview also brings the screen checkboxes back in line with the reset flags.
    ''' </summary>
    Private Sub btnDefaultScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultScreen.Click
        ApplyScreenDefaults()
        DrawPreview()
    End Sub

    Private Sub btnDefaultsPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultsPrinter.Click
        ApplyPrinterDefaults()
        DrawPreview()
    End Sub

    ''' <summary>
    ''' Also raised when DrawPreview syncs the box to its flag, in which case the flag keeps its
    ''' value but the form is still marked changed.
    ''' </summary>
    Private Sub cbPtrMaleDotted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPtrMaleDotted.CheckedChanged
        DotMptr = cbPtrMaleDotted.Checked
        _isColourChanged = True
        DrawPreview()
    End Sub

    Private Sub cbPtrFemaleDotted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPtrFemaleDotted.CheckedChanged
        DotFptr = cbPtrFemaleDotted.Checked
        _isColourChanged = True
        DrawPreview()
    End Sub

    Private Sub cbPtrSelfDotted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPtrSelfDotted.CheckedChanged
        DotMFptr = cbPtrSelfDotted.Checked
        _isColourChanged = True
        DrawPreview()
    End Sub

    ''' <summary>
    ''' Screen counterpart of the printer checkbox handlers, with the same sync behaviour from
    ''' DrawPreview.
    ''' </summary>
    Private Sub cbScrMaleDotted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbScrMaleDotted.CheckedChanged
        DotMscr = cbScrMaleDotted.Checked
        _isColourChanged = True
        DrawPreview()
    End Sub

    Private Sub cbScrFemaleDotted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbScrFemaleDotted.CheckedChanged
        DotFscr = cbScrFemaleDotted.Checked
        _isColourChanged = True
        DrawPreview()
    End Sub

    Private Sub cbScrSelfDotted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbScrSelfDotted.CheckedChanged
        DotMFscr = cbScrSelfDotted.Checked
        _isColourChanged = True
        DrawPreview()
    End Sub

End Class
End Namespace
