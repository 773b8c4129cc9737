' Holds the shared state of a pedigree viewer and the routines that turn a loaded pedigree into a
' layered drawing and act on it. Most of the state is parallel arrays indexed 1 to nobs by
' individual, with slot 0 standing for an unknown parent. ProcessPedFile runs the loader and
' normalises fields to text with "." for missing. FillProgeny then builds sex codes and a progeny
' index, and Setup lays out rows, slots, world-to-pixel scale, spread and crossing reduction and
' label brushes before Display draws to BitmapPed and copies it to the picture box. Pointer
' handlers map pixels back to a row and slot to pick a proband, and PartPedigree redraws chosen
' relatives through Displayproband, whose ReloadFlag marks let reload compact the per-individual
' data to them. The remaining routines report statistics, prune, save, zoom, and exchange files
' with the external blupramf routine.
Namespace Pedigree
Module PedGlob
#Region "Globals"
    ''' <summary>
    ''' Used by highlightdisp: HighlightBusy blocks re-entry and LastHighlighted holds the last
    ''' highlighted individual.
    ''' </summary>
    Dim HighlightBusy As Integer
    Dim LastHighlighted As Integer
    ''' <summary>
    ''' External routine with no arguments. FileBLUPdump exchanges data with it only through files:
    ''' it writes blup.tmp under MyPath before the call and reads blup.out from MyPath after it.
    ''' </summary>
    Private Declare Sub blupramf Lib "blupramf.dll" ()
    ''' <summary>
    ''' ProcessPedFile calls Show, ReadHeader, ReadPed, PVseq and GetMaxFS on this form in that
    ''' order. After ReadPed returns status 0 it relies on nobs, NumFields, FieldName, DataType,
    ''' Record, ID, seqsire and seqdam being filled.
    ''' </summary>
    Public MyDataIn As New DataIn
    Public MyPath As String
    Public MyOpenFilePath As String
    Public CloseConverge As Boolean
    Public MyFieldKey As New FieldKey
    Public MyFieldChooser As New FieldChooser
    Public LabArray As New ControlArray.LabelArray(PedBLUP.GroupBox1)
    ''' <summary>
    ''' TraitArray, FixedArray and CovarArray are read by FileBLUPdump with indices 1 to NumFields −
    ''' 3, where control index i stands for field i + 3. The trait array is accepted only with
    ''' exactly one checked entry.
    ''' </summary>
    Public TraitArray As New ControlArray.RadioButtonArray(PedBLUP.GroupBox1)
    Public FixedArray As New ControlArray.CheckBoxArray(PedBLUP.GroupBox1)
    Public CovarArray As New ControlArray.CheckBoxArray(PedBLUP.GroupBox1)
    Public ParaLBArray As New ControlArray.LabelArray(MateSel.gbParas)
    Public ParaTBarray As New ControlArray.TextBoxArray(MateSel.gbParas)
    ''' <summary>
    ''' ProcessPedFile replaces any Record entry equal to this string, as well as any blank entry,
    ''' with ".".
    ''' </summary>
    Public Missing As String
    Public Filetype As String
    Public OpenedFile As String
    Public PrunedFile As String
    Public viewedit As String
    Public delimiter As String
    Public nobs As Integer   'Number of codes in pedigree
    Public dtNow As Date
    Public dtLater As Date
    Public HoldStr As String
    ''' <summary>
    ''' Display reads arcs as 0 for straight bonds, 1 for arcs only where parent and child are more
    ''' than one row apart, and 2 for arcs everywhere. SpreadPedigree sets spread to 1 and Collapse
    ''' sets it to 0; it chooses per-row or shared horizontal scaling in PicScale and in the pointer
    ''' hit tests.
    ''' </summary>
    Public arcs, spread, traceoptimise As Integer
    Public mc, fc, mfc, printmc, printfc As Color
    ''' <summary>
    ''' Setup fixes ScreenFontSize at 10 and ScreenFontHeight at one more; ScreenFontHeight is the
    ''' pixel step between label lines.
    ''' </summary>
    Public ScreenFontSize, ScreenFontHeight As Integer
    Public ScreenFont As Font
    Public RefreshImg As Image = My.Resources.Refresh
    Public CancelRefreshImg As Image = My.Resources.Refresh_Cancel
    Public Highlighting As Boolean

    Public NumFields As Integer '  Number of fields including Inbreeding field
    Public InbField As Integer  'field containing inbreeding coef
    Public NumFieldsShown As Integer
    ''' <summary>
    ''' FieldShown(j) is the field number printed on line j under each individual, for j from 1 to
    ''' NumFieldsShown. MyBrush and the label offsets are indexed by j, not by the field number.
    ''' </summary>
    Public FieldShown() As Integer
    ''' <summary>
    ''' When this is -1, FindShade gives every individual the flat field colour; otherwise numeric
    ''' fields are shaded by value.
    ''' </summary>
    Public colorshade As Integer

    Public BLUPtrait As Integer

    Public FieldColor() As System.Drawing.SolidBrush
    ''' <summary>
    ''' When nonzero, FileBLUPdump counts no fixed effects or covariables and writes a constant in
    ''' place of each trait value. It also skips showing blup.out and, on import, stores only the
    ''' inbreeding values.
    ''' </summary>
    Public inbonly As Integer
    ''' <summary>
    ''' Setup switches this off for pedigrees above 20000 individuals unless
    ''' AutoRefreshSettingOverridden is true. RefreshPedZoom(1) and ShellSort redraw only while it
    ''' is on.
    ''' </summary>
    Public AutoRefresh As Boolean
    Public AutoRefreshSettingOverridden As Boolean
    ''' <summary>
    ''' ProcessPedFile sets this to "full" and reload sets it to "part"; Statistics and
    ''' SavePartPedigree branch on it.
    ''' </summary>
    Public PedShown As String
    Public licenced As String
    ''' <summary>
    ''' Setup sets "all". PartpedigreePrepare sets "nothing", "1stDeg", "2ndDeg", "NDeg",
    ''' "Ancestors", "Descendants", "Anc&amp;Dec" or "AllRels", and PartPedigree reads the value to
    ''' decide whom to draw.
    ''' </summary>
    Public Displaymode As String
    ''' <summary>
    ''' Normalscale multiplies these by posxMax and posyMax, so they are fractions of the layout's
    ''' width and height rather than pixels.
    ''' </summary>
    Public MarginL, MarginR, MarginB, MarginT As Single

    Public selectedbackcolor, selectedforecolor As Color
    Public PrinterOK As Integer
    ''' <summary>
    ''' With Holding on and a part view already showing, PartpedigreePrepare sets HoldingNow.
    ''' PartPedigree then keeps the drawing and ReloadFlag from earlier selections, so successive
    ''' selections accumulate into one reload set.
    ''' </summary>
    Public Holding As Boolean
    Public HoldingNow As Boolean
    Public Prod_name As String = "Pedigree"
    Public Printing As Integer

    ''' <summary>
    ''' These hold each field's numeric minimum, maximum and range, used by FindShade for shading
    ''' and by Statistics. ProcessPedFile and FileBLUPdump replace a zero range with 1, so the
    ''' shading divisor is nonzero.
    ''' </summary>
    Public minrec() As Single
    Public maxrec() As Single
    Public rangerec() As Single
    ''' <summary>
    ''' Working variables shared by the gap sorts in FillProgeny and Setup. Noffset is the current
    ''' gap, Limit the last start index compared, and LastSwap the last index that swapped in a
    ''' pass.
    ''' </summary>
    Public Noffset, LastSwap, Limit As Integer

    'For retaining last and current key pressed in main screen (Pedigree window)
    Public LastKeyPressed As Keys
    Public CurrentKeyPressed As Keys

    'Variables for screen display
    Public BitmapPed As Bitmap
    ''' <summary>
    ''' ZoomThumbSetup copies BitmapPed through GraphPedCopy, and ZoomThumbCreate shrinks
    ''' BitmapPedCopy into BitmapThumb for the zoom thumbnail.
    ''' </summary>
    Public BitmapPedCopy As Bitmap
    Public BitmapThumb As Bitmap
    ''' <summary>
    ''' Pedigree drawing goes through GraphPed onto BitmapPed, and routines then copy BitmapPed onto
    ''' the picture box with CreateGraphics.DrawImage. Nothing new appears on screen until that copy
    ''' is made.
    ''' </summary>
    Public GraphPed, GraphPedCopy, GraphicsThumb As Graphics
    Public FormLoadDone As Integer  'plays safe to stop re-display before form_load has finished
    Public myPenGray() As Pen
    Public myPenBluePurple() As Pen
    Public myPenRedYellow() As Pen
    ''' <summary>
    ''' myPenM draws bonds to sires, myPenF bonds to dams, and myPenMF bonds where one individual is
    ''' both sire and dam of the same child.
    ''' </summary>
    Public myPenM As Pen
    Public myPenF As Pen
    Public myPenMF As Pen
    Public myPenRed() As Pen
    Public myPenGreen() As Pen
    Public myPenBlue() As Pen
    Public myPenYellow() As Pen
    Public myPenW As New Pen(Color.White)
    Public myPenR As New Pen(Color.Red)
    Public myPenR2 As New Pen(Color.Red, 2)
    Public myPenOR As New Pen(Color.OrangeRed)
    Public myPenLB As New Pen(Color.LightBlue)
    Public myPenB As New Pen(Color.Blue)
    Public myPenB2 As New Pen(Color.Blue, 2)
    Public myPenG As New Pen(Color.LightGreen)
    Public myPenDG As New Pen(Color.Green)
    Public myPenMag As New Pen(Color.Magenta, 2)
    Public myPenM3 As New Pen(Color.Magenta, 3)
    Public myPenG3 As New Pen(Color.LightGreen, 3)
    Public myPenG7 As New Pen(Color.LightGreen, 7)
    Public myPenGr As New Pen(Color.Gray)
    Public myPenLG As New Pen(Color.LightGray)
    Public myPenGr7 As New Pen(Color.Gray, 7)
    Public myPenYG As New Pen(Color.YellowGreen)
    Public myPenV As New Pen(Color.Cyan)
    Public myPenV2 As New Pen(Color.Cyan, 20)
    Public myPenWh As New Pen(Color.Wheat)
    Public myPenY As New Pen(Color.Yellow)
    Public myPenY2 As New Pen(Color.Yellow, 2)
    Public myPenBlack As New Pen(Color.Black)
    Public myPenBlack2 As New Pen(Color.Black, 2)
    Public myPenBlack7 As New Pen(Color.Black, 7)
    ''' <summary>
    ''' Display replaces this pen with one in the picture's background colour. It is drawn first
    ''' under a combined sire-and-dam bond to blank the ordinary line.
    ''' </summary>
    Public myPenBG As New Pen(Color.Black)

    Public myPenR10 As New Pen(Color.Red, 10)
    Public myPenG10 As New Pen(Color.Green, 10)
    Public myPenB10 As New Pen(Color.Blue, 10)
    Public myPenY10 As New Pen(Color.Yellow, 10)

    ''' <summary>
    ''' FindShade sets this brush's colour to the picture's foreground colour; it writes sire and
    ''' dam note text.
    ''' </summary>
    Public myBrushW As New SolidBrush(Color.White)
    Public myBrushR As New SolidBrush(Color.Red)
    Public myBrushG As New SolidBrush(Color.Green)
    Public myBrushB As New SolidBrush(Color.Blue)
    Public myBrushY As New SolidBrush(Color.Orange)
    Public myBrushBlack As New SolidBrush(Color.Black)
    Public myBrushDB As New SolidBrush(Color.FromArgb(0, 0, 128))
    Public myBrushVDB As New SolidBrush(Color.FromArgb(0, 0, 64))
    Public myBrushVVDB As New SolidBrush(Color.FromArgb(0, 0, 32))
    ''' <summary>
    ''' Fill colour of the discs drawn behind sire and dam notes.
    ''' </summary>
    Public myBrushBackground As New SolidBrush(Color.FromArgb(0, 0, 64))
    Public myBrushRed() As SolidBrush
    ''' <summary>
    ''' MyBrush(i, j) is the brush for line j of individual i's label. It is sized nobs by NumFields
    ''' on first load and filled by FindShade.
    ''' </summary>
    Public MyBrush(,) As SolidBrush


    ''' <summary>
    ''' Picture height and width in pixels; PicX and PicY scale world coordinates to these.
    ''' </summary>
    Public PicH, PicW As Integer
    ''' <summary>
    ''' World-to-pixel mapping set by PicScale. Xbot and Ytop are the world values at the picture's
    ''' left and top edges, and Xdiff and Ydiff are the world width and height.
    ''' </summary>
    Public Xtop, Xbot As Single
    Public Ytop, Ybot As Single
    Public Xdiff, Ydiff As Single
    ''' <summary>
    ''' Normalscale saves copies of the unzoomed mapping here.
    ''' </summary>
    Public XbotN, YtopN As Single
    Public XdiffN, YdiffN As Single
    ''' <summary>
    ''' World corners that Normalscale passes to PicScale; x1n to y2n keep the unzoomed values.
    ''' </summary>
    Public x1, y1, x2, y2 As Single
    Public x1n, y1n, x2n, y2n As Single
    ''' <summary>
    ''' Pixel corners of the zoomed area on the thumbnail. ZoomThumbCreate frames them and ZoomOut
    ''' sets all four to 0.
    ''' </summary>
    Public x1t, x2t, y1t, y2t As Integer

    ''' <summary>
    ''' ZoomThumbCreate sets both to 0, which makes its scaling multipliers exactly 1.
    ''' </summary>
    Public ThumbTrimX, ThumbTrimY As Integer
    Public Zooming As Integer  'set to 1 if actively in 'zooming' mode
    Public Xstart, Ystart, Xold, Yold As Integer
    Public ZoomThumbScale As Integer
    Public ZoomLevel As Single

    ''' <summary>
    ''' FillProgeny sets 1 for an individual used only as a sire, 2 only as a dam, 3 as both, and 0
    ''' for one with no recorded children. SwapParents moves only individuals with a nonzero code.
    ''' </summary>
    Public sex() As Integer  'sex of Ind, 0,1,2 or 3
    Public EBV() As Single   'EBV of Ind
    Public INBcoef() As Single   'inbreeding coefficient of Ind
    ''' <summary>
    ''' Relocate sets both: posyMax is the highest row number and posxMax the highest slot index
    ''' over all rows.
    ''' </summary>
    Public posxMax, posyMax As Integer
    ''' <summary>
    ''' Pixel offsets from offxy. A bond leaves a parent offx right of and offy below its label
    ''' position, and reaches a child offyup above its label position.
    ''' </summary>
    Public offx, offy, offyup, posxbase As Integer
    ''' <summary>
    ''' posy is the row, and row 0 is drawn nearest the top of the picture. posx is the slot within
    ''' that row, from 0 to pxmax(row).
    ''' </summary>
    Public posx(), posy() As Integer
    ''' <summary>
    ''' ShowMe(i) above 0 draws individual i; 0 hides it and collapses it onto its only child.
    ''' ProcessPedFile sets ShowMe(0) to 0, so tests such as ShowMe(seqsire(i)) &gt; 0 are false for
    ''' an unknown parent.
    ''' </summary>
    Public ShowMe() As Integer
    ''' <summary>
    ''' Values of ShowMe read from the ShowMe field. Setup copies them back into ShowMe when that
    ''' feature is on.
    ''' </summary>
    Public HoldShowMe() As Integer
    ''' <summary>
    ''' TierCrit holds each individual's TierInfo value, -99999 for a missing entry. Setup turns
    ''' these values into rows, with equal values sharing a row.
    ''' </summary>
    Public TierCrit() As Integer
    Public Tier() As Integer
    ''' <summary>
    ''' For a hidden individual, this is the shown descendant reached by following single children
    ''' down. SwapParents copies that descendant's posx and plotx to the hidden individual at the
    ''' end.
    ''' </summary>
    Public ShadowPositionHolder() As Integer
    ''' <summary>
    ''' Sire and dam notes are the texts of the SireNote and DamNote fields, drawn at the middle of
    ''' the bond from an individual to its sire or dam. ShowSireNote and ShowDamNote are false where
    ''' the entry is ".".
    ''' </summary>
    Public SireNote(), DamNote() As String
    Public UseSireNote, UseDamNote As Boolean
    Public UseTierCrit As Boolean
    Public UseHideInd As Boolean
    Public ShowSireNote(), ShowDamNote() As Boolean

    Public onscreen() As Integer

    ''' <summary>
    ''' Number of parent-child steps PartPedigree allows in "NDeg" and "AllRels"; PartPedigree
    ''' replaces a value below 0 with 9999.
    ''' </summary>
    Public RelDegrees As Integer

    ''' <summary>
    ''' FillProgeny builds this index: the children of individual i are progeny(progpoint(i)) to
    ''' progeny(progpoint(i) + nprog(i) − 1). For example, if sire 3 has children 5 and 9 and
    ''' progpoint(3) is 4, then nprog(3) is 2, progeny(4) is 5 and progeny(5) is 9.
    ''' </summary>
    Public nprog(), progeny() As Integer
    Public ntotprog As Integer  'total length of progeny array
    ''' <summary>
    ''' Individuals without children keep progpoint 0, so loops from progpoint to progpoint + nprog
    ''' − 1 run from 0 to -1 and do nothing.
    ''' </summary>
    Public progpoint() As Integer

    ''' <summary>
    ''' During Relocate, px counts individuals per row, and pxmax(row) is the row's last slot index.
    ''' Both are sized 0 to 999, which bounds row numbers to that range.
    ''' </summary>
    Public px(), pxmax() As Integer
    ''' <summary>
    ''' plotx and ploty are the world coordinates given to PicX and PicY. ploty equals posy, while
    ''' SpreadPedigree or Collapse rescales plotx from posx.
    ''' </summary>
    Public plotx(), ploty() As Single
    ''' <summary>
    ''' PixelXmin(row) and PixelXmax(row) are the pixel x of slot 0 and of the last slot; PixelYmin
    ''' and PixelYmax are the pixel y of rows 0 and posyMax. The pointer handlers invert these
    ''' linear maps to find a slot.
    ''' </summary>
    Public PixelXmin(), PixelXmax() As Single
    Public PixelYmin, PixelYmax As Single
    Public posxOffsetL As Single, posxOffsetR As Single
    ''' <summary>
    ''' occupant(slot, row) is the shown individual in that slot, or 0 if there is none.
    ''' occupantdimmed becomes 1 once Relocate has sized the array, and the pointer handlers exit
    ''' until then.
    ''' </summary>
    Public occupant(,) As Integer
    Public occupantdimmed As Integer

    ''' <summary>
    ''' Displayproband sets ReloadFlag to 1 for the individuals it draws, and reload keeps exactly
    ''' the flagged ones.
    ''' </summary>
    Public ReloadFlag() As Integer
    ''' <summary>
    ''' PrunePed sets Pruned(i) to 1 for individuals to drop and 0 for those kept; SavePruned writes
    ''' only those with 0.
    ''' </summary>
    Public Pruned() As Integer

    Public ShadeField As Integer
    ''' <summary>
    ''' ID holds each individual's identifier; parents are linked through the integer indices
    ''' seqsire and seqdam.
    ''' </summary>
    Public ID(), sire(), dam() As String
    Public DataType() As String
    Public FieldName() As String
    ''' <summary>
    ''' Record(i, field) holds every field as text, with "." for a missing entry after
    ''' ProcessPedFile. Fields 1 to 3 line up with the identifier and parent columns: the save
    ''' routines write ID and parent identifiers there and Record from field 4 on.
    ''' </summary>
    Public Record(,) As String
    ''' <summary>
    ''' Identifier of the proband, used to find it again after reload or a rereading renumbers
    ''' individuals.
    ''' </summary>
    Public ProbandID As String

    ''' <summary>
    ''' Index of each individual's sire and dam, 0 when unknown. Arrays indexed by these have a slot
    ''' 0, so an unknown parent reads that slot.
    ''' </summary>
    Public seqsire(), seqdam() As Integer
    ''' <summary>
    ''' Index of the selected individual; a first load sets it to -1.
    ''' </summary>
    Public Proband As Integer
    ''' <summary>
    ''' Counts that Statistics reports for the full pedigree; it gives the number of records in the
    ''' file as nobs − newsires − newdams.
    ''' </summary>
    Public iextra, newsires, newdams, nsires, ndams, nBiSexuals As Integer

    '====================================================================================
    'Matesel declarations
    Public Matings As Integer 'max number of matings in current model
    Public MatingSire(), MatingDam() As Integer    'matings to be evaluated
    Public AutoRunMateSel As Integer
    Public MatingIndex(), MatingF() As Single


#End Region


    ''' <summary>
    ''' Loads a pedigree through MyDataIn and prepares the derived arrays and the display. ReReading
    ''' 0 resets the shown fields, zoom, arcs and proband; any other value keeps the shown fields
    ''' that still exist and finds the proband again by ProbandID. On a loader failure it re-enables
    ''' the toolbars, clears the picture and sets nobs to 0.
    ''' </summary>
    Public Sub ProcessPedFile(ByVal ReReading As Integer)

        Dim i, j, k, l, m, status As Integer

        Dim HasNumbers As Boolean
        ' FormLoadDone stays 0 and the menus stay disabled until Setup has run, so other display
        ' code does not start on half-built arrays.
        FormLoadDone = 0
        Pedigree.ToolStrip1.Enabled = False
        Pedigree.MenuStrip1.Enabled = False
        dtNow = Date.Now
        MyDataIn.Show()
        MyDataIn.ReadHeader()
        MyDataIn.ReadPed(status)
        ' PVseq runs only after a successful ReadPed, and loading goes on only if it also returns
        ' m = 0.
        If status = 0 Then
            MyDataIn.PVseq(0, m)
        End If
        If status = 0 And m = 0 Then
            MyDataIn.GetMaxFS()
            MyDataIn.Hide()
        Else
            Pedigree.ToolStrip1.Enabled = True
            Pedigree.MenuStrip1.Enabled = True
            GraphPed.Clear(Pedigree.PedPic.BackColor)
            Pedigree.PedPic.CreateGraphics.DrawImage(BitmapPed, 0, 0)
            Application.DoEvents()
            ' With nobs 0, IdCheck, BiSexCheck, Statistics, SwapParents and Displayproband beep or
            ' return at once.
            nobs = 0
            Exit Sub
        End If

        'NumFields=number of fields in FieldName array
        'nobs =number of obs in x
        UseSireNote = False
        UseDamNote = False
        UseTierCrit = False
        UseHideInd = False
        HasNumbers = False

        Pedigree.UseTierInfoToolStripMenuItem.Checked = False
        Pedigree.AnSireToolStripMenuItem.Checked = False
        Pedigree.AnDamToolStripMenuItem.Checked = False
        Pedigree.HideIndToolStripMenuItem.Checked = False

        Pedigree.UseTierInfoToolStripMenuItem.Enabled = False
        Pedigree.AnSireToolStripMenuItem.Enabled = False
        Pedigree.AnDamToolStripMenuItem.Enabled = False
        Pedigree.HideIndToolStripMenuItem.Enabled = False

        Pedigree.UseTierInfoToolStripMenuItem.Visible = False
        Pedigree.AnSireToolStripMenuItem.Visible = False
        Pedigree.AnDamToolStripMenuItem.Visible = False
        Pedigree.HideIndToolStripMenuItem.Visible = False

        InbField = -1
        ' Optional feature fields are matched by exact name, while the inbreeding field is matched
        ' in any letter case. If two fields match "inbreeding", a message is shown and the later
        ' one becomes InbField.
        For i = 1 To NumFields
            If FieldName(i) = "ShowMe" Then UseHideInd = True
            If FieldName(i) = "SireNote" Then UseSireNote = True
            If FieldName(i) = "DamNote" Then UseDamNote = True
            If FieldName(i) = "TierInfo" Then UseTierCrit = True
            If LCase(FieldName(i)) = "inbreeding" Then
                If InbField > 0 Then MsgBox("More than one field named 'Inbreeding'")
                HasNumbers = True
                InbField = i
            End If
        Next i
        ' Without an inbreeding field, one of type "N" is appended as the last field with "0" for
        ' everyone, so InbField names an existing field from here on. ReDim Preserve may change
        ' only the last dimension of Record, which is the field dimension.
        If Not HasNumbers Then
            NumFields = NumFields + 1
            ReDim Preserve Record(nobs, NumFields)
            ReDim Preserve DataType(NumFields)
            InbField = NumFields
            FieldName(InbField) = "Inbreeding"
            DataType(InbField) = "N"
            For i = 1 To nobs
                Record(i, InbField) = "0"
            Next i
        End If
        ' InbField=field number containing inbreeding coefficient

        Pedigree.Activitybox.Text = "Finding minima and maxima ..."
        ReDim minrec(NumFields)
        ReDim maxrec(NumFields)
        ReDim rangerec(NumFields)
        ' Arrays indexed by individual are sized 0 to nobs so that slot 0 can stand for an unknown
        ' parent.
        ReDim ShowMe(nobs)
        ReDim HoldShowMe(nobs)
        ReDim ShadowPositionHolder(nobs)
        ReDim ReloadFlag(nobs)
        ShowMe(0) = 0
        ' Every individual starts at 2, a shown value, so only an explicit 0 in the ShowMe field
        ' hides anyone.
        For i = 1 To nobs
            ShowMe(i) = 2
        Next i
        If UseSireNote Then
            ReDim SireNote(nobs)
            ReDim ShowSireNote(nobs)
        End If
        If UseDamNote Then
            ReDim DamNote(nobs)
            ReDim ShowDamNote(nobs)
        End If
        If UseTierCrit Then
            ReDim TierCrit(nobs)
            ReDim Tier(nobs)
            TierCrit(0) = 0
        End If

        ' For each field, the loop normalises missing values, finds the numeric range, and then
        ' copies any feature field into its own array. Fields of type "A" get the fixed range 0 to
        ' 1.
        For j = 1 To NumFields
            For i = 1 To nobs
                'Blank and missing field entries become "."
                If Record(i, j) = "" Then Record(i, j) = "."
                If Record(i, j) = Missing Then Record(i, j) = "."
            Next i
            If DataType(j) = "A" Then
                minrec(j) = 0
                maxrec(j) = 1
            Else '(numeric)
                ' These are sentinel start values: entries 2, 5 and "." give minimum 2, maximum 5
                ' and range 3. If every entry is ".", both sentinels survive and the check below
                ' resets the field to 0, 0 and range 1.
                minrec(j) = 100000000.0#
                maxrec(j) = -1.0E+08
                For i = 1 To nobs
                    If Record(i, j) <> "." Then
                        If Val(Record(i, j)) < minrec(j) Then
                            minrec(j) = Val(Record(i, j))
                        End If
                        If Val(Record(i, j)) > maxrec(j) Then
                            maxrec(j) = Val(Record(i, j))
                        End If
                    End If
                Next i
            End If
            rangerec(j) = maxrec(j) - minrec(j)
            ' All-equal values, such as every entry 4, give range 0, which becomes 1 so that later
            ' divisions by the range have a nonzero divisor.
            If rangerec(j) = 0 Then rangerec(j) = 1
            If minrec(j) = 100000000.0# And maxrec(j) = -1.0E+08 Then
                minrec(j) = 0
                maxrec(j) = 0
                rangerec(j) = 1
            End If

            ' A missing tier becomes -99999, which sorts below ordinary tier values in Setup.
            If FieldName(j) = "TierInfo" Then
                For i = 1 To nobs
                    If Record(i, j) = "." Then
                        TierCrit(i) = -99999
                    Else
                        TierCrit(i) = CInt(Record(i, j))
                    End If
                Next i
            End If

            If FieldName(j) = "ShowMe" Then
                m = 0
                ' m is reused here as a once-only flag, so the first invalid value produces a
                ' message and later ones are silent. Such entries keep ShowMe 2.
                For i = 1 To nobs
                    If Record(i, j) = "0" Then
                        ShowMe(i) = 0
                    ElseIf Record(i, j) = "1" Then
                        ShowMe(i) = 1
                    ElseIf Not Record(i, j) = "." Then
                        If m = 0 Then
                            MsgBox("ShowMe not 0 or 1: " & ID(i))
                            m = 1    'deliberately kill all future messages of this type
                        End If
                    End If
                    HoldShowMe(i) = ShowMe(i)
                Next i
            End If
            If FieldName(j) = "SireNote" Then
                For i = 1 To nobs
                    SireNote(i) = Record(i, j)
                    If Not SireNote(i) = "." Then
                        ShowSireNote(i) = True
                    Else
                        ShowSireNote(i) = False
                    End If
                Next i
            End If
            If FieldName(j) = "DamNote" Then
                For i = 1 To nobs
                    DamNote(i) = Record(i, j)
                    If Not DamNote(i) = "." Then
                        ShowDamNote(i) = True
                    Else
                        ShowDamNote(i) = False
                    End If
                Next i
            End If
        Next j

        ' Tiers must rise strictly from parent to child, and an unknown parent reads TierCrit(0),
        ' which is 0. For example, a child at tier 3 with a sire at tier 2 and a dam at tier 3
        ' fails; after one message, tier information is dropped for the whole load.
        If UseTierCrit Then
            m = 0  'we want to put out just one warning message
            For i = 1 To nobs
                If seqsire(i) + seqdam(i) <> 0 And (TierCrit(i) <= TierCrit(seqsire(i)) Or TierCrit(i) <= TierCrit(seqdam(i))) Then
                    If m = 0 Then
                        HoldStr = "Tier information inconsistent: " & vbCr & vbCr
                        HoldStr = HoldStr & "Individual " & ID(i) & " generated " & Str(TierCrit(i)) & vbCr
                        HoldStr = HoldStr & "         Sire " & ID(seqsire(i)) & " generated " & Str(TierCrit(seqsire(i))) & vbCr
                        HoldStr = HoldStr & "        Dam " & ID(seqdam(i)) & " generated " & Str(TierCrit(seqdam(i))) & vbCr & vbCr
                        HoldStr = HoldStr & "Proceeding without tier information"
                        UseTierCrit = False
                        MsgBox(HoldStr, MsgBoxStyle.OkOnly, "Tier Information")
                        m = 1
                    End If
                End If
            Next i
        End If

        ' FillProgeny must follow the ShowMe step, because it reads ShowMe and sets hidden
        ' individuals without exactly one child back to 1.
        FillProgeny()  'module pedglob
        If PedCoan.Visible Then PedCoan.MemUseLostFocus()
        If ReReading = 0 Then
            ' On a first load, the per-field display arrays are sized and only field 1 is shown,
            ' with no arcs, no zoom and no proband.
            ReDim FieldShown(NumFields)
            ReDim FieldColor(NumFields)
            ReDim MyBrush(nobs, NumFields)
            arcs = 0
            NumFieldsShown = 1
            FieldShown(1) = 1
            ShadeField = 1
            Zooming = 0
            ZoomLevel = 1.0#
            Proband = -1
        Else
            'Re-reading a part pedigree: first alter NumFieldsShown and FieldShown(i)...
            k = 0
            ' Shown fields that no longer exist are dropped and the gaps closed. For example,
            ' FieldShown 1, 5, 7 with NumFields 6 becomes 1, 5 with NumFieldsShown 2.
            For l = 1 To NumFieldsShown
                If FieldShown(l) <= NumFields Then
                    k = k + 1
                    FieldShown(k) = FieldShown(l)
                End If
            Next l
            NumFieldsShown = k
            ' ... then find proband
            For i = 1 To nobs
                If ID(i) = ProbandID Then Proband = i
            Next i
        End If

        PedShown = "full"
        ' Setup builds the layout and draws it when AutoRefresh is on; FormLoadDone becomes 1 only
        ' after it returns.
        Setup()
        Pedigree.Focus()
        FormLoadDone = 1
    End Sub

    ''' <summary>
    ''' Reports duplicate identifiers by opening ID_err.txt from the current directory in Notepad.
    ''' Its only test is whether that file exists, and with no pedigree loaded it just beeps.
    ''' </summary>
    Public Sub IdCheck()
        If nobs = 0 Then
            Beep()
            Exit Sub
        End If
        If My.Computer.FileSystem.FileExists("ID_err.txt") Then
            Dim NewProc As New Process
            'Display to NotePad application.
            NewProc.StartInfo.CreateNoWindow = False
            NewProc.StartInfo.UseShellExecute = False
            NewProc.StartInfo.FileName = "notepad.exe"
            NewProc.StartInfo.Arguments = "ID_err.txt"
            NewProc.Start()
        Else
            MsgBox("No duplications found", MsgBoxStyle.OkOnly, "Duplicate ID's ...")
        End If
    End Sub
    ''' <summary>
    ''' Works like IdCheck, opening Bisex.txt from the current directory if it exists.
    ''' </summary>
    Public Sub BiSexCheck()
        If nobs = 0 Then
            Beep()
            Exit Sub
        End If
        If My.Computer.FileSystem.FileExists("Bisex.txt") Then
            Dim NewProc As New Process
            'Display to NotePad application.
            NewProc.StartInfo.CreateNoWindow = False
            NewProc.StartInfo.UseShellExecute = False
            NewProc.StartInfo.FileName = "notepad.exe"
            NewProc.StartInfo.Arguments = "Bisex.txt"
            NewProc.Start()

        Else
            MsgBox("No individuals used as both sire and dam.", MsgBoxStyle.OkOnly, "Check for Bisexuality ...")
        End If
    End Sub
    ''' <summary>
    ''' Turns a mouse click into a proband and a display mode, then calls PartPedigree. X and Y are
    ''' picture pixels, button is compared with 1 and 2, and shft and ctl are tested as 0 or 1.
    ''' </summary>
    Public Sub PartpedigreePrepare(ByVal X As Integer, ByVal Y As Integer, ByVal button As Integer, ByVal shft As Integer, ByVal ctl As Integer)
        ' HoldingNow is set only here, when a part view is already showing and Holding is on.
        If Displaymode <> "all" And Holding = True Then HoldingNow = True  ' allows successive selections (part pedigrees) whilst holding is true
        ' occupant must already be sized by Relocate.
        If occupantdimmed <> 1 Then Exit Sub

        ' From here on, any runtime error is passed over and the next statement runs.
        On Error Resume Next
        Dim i, k As Integer

        'Uses mouse event to find proband id
        If posyMax = 0 Then
            i = 0
        Else
            ' The row comes from Y by inverting the linear pixel map, rounded on assignment to
            ' Integer. For example, posyMax 4, PixelYmin 20, PixelYmax 420 and Y 220 give 4 × 200
            ' / 400 = 2.
            i = posyMax * (Y - PixelYmin) / (PixelYmax - PixelYmin)
        End If

        If i > posyMax Then i = posyMax
        ' A row with a single slot needs no x mapping. Otherwise spread 0 scales by the shared
        ' posxMax and spread 1 by the row's own pxmax, matching how Collapse and SpreadPedigree
        ' placed the row.
        If pxmax(i) = 0 Then
            k = 0
        ElseIf spread = 0 Then
            k = posxMax * (X - PixelXmin(i)) / (PixelXmax(i) - PixelXmin(i))
        ElseIf spread = 1 Then
            k = pxmax(i) * (X - PixelXmin(i)) / (PixelXmax(i) - PixelXmin(i))
        End If
        ' The slot is clamped to the row's range; an empty slot makes Proband 0.
        If k > pxmax(i) Then k = pxmax(i)
        If k < 0 Then k = 0

        Proband = occupant(k, i)
        Pedigree.Activitybox.Text = "Proband = " & ID(Proband)

        'Displaymode selection
        Displaymode = "nothing"
        ' Later tests override earlier ones. For example, button 1 with shft 1 and ctl 1 passes
        ' the RelDegrees, "Ancestors" and "Descendants" tests in turn and ends as "Anc&Dec".
        ' Button 1 with only shft ends as "Ancestors" even when RelDegrees is above 0.
        If button = 1 And shft * ctl = 0 Then
            Displaymode = "1stDeg"
        End If

        If button = 2 And shft * ctl = 0 Then
            Displaymode = "2ndDeg"
        End If

        If (button = 1 Or button = 2) And RelDegrees > 0 Then
            Displaymode = "NDeg"
        End If

        If button = 1 And shft = 1 Then
            Displaymode = "Ancestors"
        End If

        If button = 1 And ctl = 1 Then
            Displaymode = "Descendants"
        End If

        If button = 1 And shft * ctl = 1 Then
            Displaymode = "Anc&Dec"
        End If

        If button = 2 And shft * ctl = 1 Then
            Displaymode = "AllRels"
        End If
        PartPedigree()
    End Sub
    Public Sub PartPedigree()
        'Figures out which parts of pedigree to display
        'then calls Displayproband() repeatedly
        ' Site variables: RelDegrees, Displaymode, ProBand

        If Displaymode = "nothing" Then
            Beep()
            Exit Sub
        End If
        ' A proband must have been chosen; after a first load Proband is -1 and this beeps.
        If Proband < 0 Then
            Beep()
            Exit Sub
        End If

        Dim i, j, k, l, m, n As Integer
        Dim cand(), Anc() As Boolean
        'cand true if individual is 'candidate' to be displayed
        'Anc() true if individual is ancestral to the proband
        ReDim cand(nobs)
        ReDim Anc(nobs)

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Without holding, the canvas and ReloadFlag are cleared, so only this selection is drawn
        ' and later kept by reload. With holding, both carry over.
        If HoldingNow = False Then  '=false clear everything
            ReDim ReloadFlag(nobs)
            GraphPed.Clear(Pedigree.PedPic.BackColor)
        End If

        ' Displayproband with both flags false draws the individual, its parents and its children,
        ' so "1stDeg" shows the proband's immediate family.
        If Displaymode = "1stDeg" Or Displaymode = "2ndDeg" Then Call Displayproband(Proband, False, False)    'Display proband
        'Display parents and progeny for "2ndDeg"
        If Displaymode = "2ndDeg" Then
            ' "2ndDeg" repeats that for each known parent and each child, which adds grandparents,
            ' siblings, mates and grandchildren.
            If seqsire(Proband) > 0 Then Call Displayproband(seqsire(Proband), False, False)
            If seqdam(Proband) > 0 Then Call Displayproband(seqdam(Proband), False, False)
            For j = 1 To nprog(Proband)
                Call Displayproband(progeny(progpoint(Proband) + j - 1), False, False)
            Next j
        End If

        If Displaymode = "Descendants" Or Displaymode = "Ancestors" Or Displaymode = "Anc&Dec" Then
            'Selects non-probands to be "candidates"
            For i = 0 To nobs
                cand(i) = False
                Anc(i) = False
            Next i
            cand(Proband) = True : Anc(Proband) = True
            ' k holds the previous count and m the new one. The loop stops once a pass adds no one
            ' or everyone is included.
            k = -1
            m = 0
            'm number of candidates on ladder
            Do While k < m 'have some new ones
                k = m
                If m = nobs Then Exit Do
                'For Descendants add
                If Displaymode = "Descendants" Or Displaymode = "Anc&Dec" Then
                    'If sire or dam in ladder add animal to ladder
                    For i = 1 To nobs
                        ' cand spreads downward: any individual with a candidate parent joins.
                        ' Because i runs upward, a chain can advance several generations in one
                        ' pass. An unknown parent reads cand(0).
                        If cand(seqsire(i)) Then cand(i) = True
                        If cand(seqdam(i)) Then cand(i) = True
                    Next i
                End If
                If Displaymode = "Ancestors" Or Displaymode = "Anc&Dec" Then
                    'If progeny in ladder add parent to ladder
                    For i = 1 To nobs
                        ' Anc spreads upward: a parent joins when any of its children is already
                        ' an ancestor. The two flags stay separate so that each group is drawn
                        ' with bonds in its own direction.
                        For j = 1 To nprog(i)
                            l = progeny(progpoint(i) + j - 1)
                            If Anc(l) = True Then
                                Anc(i) = True
                            End If
                        Next j
                    Next i
                End If
                m = 0
                For i = 1 To nobs
                    If cand(i) Or Anc(i) Then m = m + 1
                    'm = number of obs on ladder
                Next i
            Loop
            ' The proband gets the bonds its mode asks for. Ancestors are then drawn with parent
            ' bonds only and descendants with child bonds only, so each bond along the line is
            ' drawn from one end.
            If Displaymode = "Descendants" Then
                Call Displayproband(Proband, False, True)    'Display decendants from proband
            ElseIf Displaymode = "Ancestors" Then
                Call Displayproband(Proband, True, False)
            Else
                Call Displayproband(Proband, True, True)
            End If
            For i = 1 To nobs
                'Anc FIRST just in case rels also in descendents
                If Anc(i) And (Not Proband = i) Then Call Displayproband(i, True, False)
                If cand(i) And (Not Proband = i) Then Call Displayproband(i, False, True)
            Next i
        End If

        ' Relatives of any kind within RelDegrees − 1 parent-child steps: each pass adds everyone
        ' with a parent or child already on the ladder.
        If Displaymode = "AllRels" Or Displaymode = "NDeg" Then
            ' The change to RelDegrees is kept after this call.
            If RelDegrees < 0 Then RelDegrees = 9999  'allow all relations

            For i = 0 To nobs
                cand(i) = False : Anc(i) = False
            Next i
            cand(Proband) = True : Anc(Proband) = True
            k = -1
            m = 0
            ' n counts passes from 1, and the loop runs while n < RelDegrees. With RelDegrees 3 it
            ' makes two passes and reaches relatives two steps away; with RelDegrees 0 or 1 only
            ' the proband is drawn.
            n = 1
            'm number of candidates on ladder
            Do While k < m And n < RelDegrees 'have some new ones
                k = m
                If m = nobs Then Exit Do
                n = n + 1   'increment number of degrees of relationship
                ' New finds go into Anc and join cand only after the full scan, so each pass adds
                ' exactly one more step of relationship.
                For i = 1 To nobs
                    If cand(seqsire(i)) Then Anc(i) = True    'add individual if a parent is on candidate ladder
                    If cand(seqdam(i)) Then Anc(i) = True
                    For j = 1 To nprog(i)
                        l = progeny(progpoint(i) + j - 1)
                        If cand(l) Then
                            Anc(i) = True
                        End If
                    Next j
                Next i
                m = 0
                For i = 1 To nobs
                    If Anc(i) Then cand(i) = True    'When relative found add to candidate ladder
                    If cand(i) Then m = m + 1  'm = number of obs on ladder
                Next i
            Loop
            ' Each relative is drawn with both flags false, so its bonds to all parents and
            ' children appear, and those individuals are flagged for reload too.
            For i = 1 To nobs
                If cand(i) Then Call Displayproband(i, False, False)    'cand flags those obs to display
            Next i
        End If

        ' The off-screen bitmap is copied to the picture once, after all drawing.
        Pedigree.PedPic.CreateGraphics.DrawImage(BitmapPed, 0, 0)
        Application.DoEvents()
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Moves the proband leftright slots along its row and redraws the current part view. It beeps
    ''' at a row end or when there is no valid proband.
    ''' </summary>
    Public Sub MoveProband(ByVal leftright As Integer)
        If Proband < 1 Or Proband > nobs Then
            Beep()
            Exit Sub
        End If

        If posx(Proband) + leftright < 0 Then
            Beep()
            Exit Sub
        End If

        If posx(Proband) + leftright > pxmax(posy(Proband)) Then
            Beep()
            Exit Sub
        End If

        ' Whoever occupies the target slot becomes the proband; its identifier is stored so reload
        ' can find it again.
        Proband = occupant(posx(Proband) + leftright, posy(Proband))
        ProbandID = ID(Proband)
        Pedigree.Activitybox.Text = "Proband = " & ID(Proband)
        PartPedigree()
    End Sub
    ''' <summary>
    ''' Shrinks the loaded pedigree to the individuals flagged in ReloadFlag and rebuilds the layout
    ''' for that part pedigree.
    ''' </summary>
    Public Sub reload()
        'Renumber Obs, seqsire and seqdam of full-ped now part-ped
        Dim newi, i, newindex(), j As Integer

        ReDim newindex(nobs)
        ProbandID = ID(Proband)
        newi = 0
        ' newindex maps old index to new index. Parents that are not kept map to 0 and become
        ' unknown.
        newindex(0) = 0
        ' Kept individuals move down in their original order, so newi never exceeds i and the
        ' in-place copy never overwrites an entry still to be read. For example, flags on 2, 5 and
        ' 6 map those individuals to 1, 2 and 3.
        For i = 1 To nobs
            If ReloadFlag(i) = 1 Then
                newi = newi + 1
                newindex(i) = newi
                ID(newi) = ID(i)
                seqsire(newi) = seqsire(i)
                seqdam(newi) = seqdam(i)
                For j = 1 To NumFields
                    Record(newi, j) = Record(i, j)
                Next j
                ShowMe(newi) = ShowMe(i)
                HoldShowMe(newi) = HoldShowMe(i)
                If UseTierCrit Then TierCrit(newi) = TierCrit(i)
                If UseSireNote Then SireNote(newi) = SireNote(i) : ShowSireNote(newi) = ShowSireNote(i)
                If UseDamNote Then DamNote(newi) = DamNote(i) : ShowDamNote(newi) = ShowDamNote(i)
            Else
                newindex(i) = 0
            End If
        Next i
        ReDim ReloadFlag(0)
        nobs = newi
        ' Parent links are remapped only after the copy loop, once newindex is complete. A parent
        ' that was not kept maps to 0 and becomes unknown.
        For i = 1 To nobs
            seqsire(i) = newindex(seqsire(i))
            seqdam(i) = newindex(seqdam(i))
        Next i
        ' FillProgeny rebuilds the progeny index for the new indices before Setup lays out rows
        ' and slots from it.
        PedShown = "part"
        FillProgeny()
        Setup()
        SwapParents()
        Display()
        'find proband
        For i = 1 To nobs
            If ID(i) = ProbandID Then Proband = i
        Next i
        Pedigree.Activitybox.Text = "Proband = " & ID(Proband)
    End Sub
    ''' <summary>
    ''' Derives sex codes, progeny counts and the progeny index from seqsire and seqdam by sorting
    ''' parent-child keys, which makes each parent's children contiguous. It ends by making shown
    ''' any hidden individual without exactly one child, with a message for each.
    ''' </summary>
    Public Sub FillProgeny()
        Dim i As Integer
        Dim keybase, N, k, hold As Long
        Dim nextra() As Long
        ReDim nprog(nobs)
        ReDim sex(nobs)

        Pedigree.Activitybox.Text = "Filling Progeny Vector "
        'Find sex of individual
        For i = 1 To nobs
            sex(i) = 0
            nprog(i) = 0
        Next i

        ' All sires are marked first, so a later dam mark turns 1 into 3 and 0 into 2.
        For i = 1 To nobs
            If seqsire(i) > 0 Then sex(seqsire(i)) = 1
        Next i
        For i = 1 To nobs
            If seqdam(i) > 0 Then
                If sex(seqdam(i)) = 0 Then sex(seqdam(i)) = 2
                If sex(seqdam(i)) = 1 Then sex(seqdam(i)) = 3
            End If
        Next i

        'find number of progeny of sire and dam i
        'nprog(i) = number of progeny of i
        For i = 1 To nobs
            ' Unknown parents add to nprog(0). A child whose sire and dam are the same individual
            ' adds 1, not 2, to that parent.
            nprog(seqsire(i)) = nprog(seqsire(i)) + 1
            If Not seqsire(i) = seqdam(i) Then nprog(seqdam(i)) = nprog(seqdam(i)) + 1
        Next i

        'FIND THE PROGENY VECTOR
        ntotprog = 0  'Length of progeny vector
        ' Counts known parent links. A child with the same sire and dam counts twice here, so
        ' progeny can have a spare slot.
        For i = 1 To nobs
            If seqsire(i) > 0 Then ntotprog = ntotprog + 1
            If seqdam(i) > 0 Then ntotprog = ntotprog + 1
        Next i
        ReDim progeny(ntotprog)
        ReDim progpoint(nobs)
        For i = 1 To nobs
            progpoint(i) = 0  'just so it's ok for animals with no progeny
        Next i

        For i = 1 To ntotprog
            progeny(i) = 0
        Next i

        ' There are twice nobs keys: one sire key and one dam key per child.
        N = nobs + nobs
        ReDim nextra(N)
        ' keybase is the power of ten just above nobs, so a key keybase*parent + child can be split
        ' back into parent and child. With nobs=350, keybase is 1000, and sire 12 with child 7 gives
        ' the key 12007.
        keybase = 10 ^ (1 + Int(Math.Log((nobs) + 0.1) / Math.Log(10)))
        For i = 1 To nobs
            ' Slots 1..nobs hold sire keys and nobs+1..2*nobs hold dam keys. An unknown parent (0)
            ' gives a key equal to the child index, which is below keybase, so the decode loop
            ' below skips it.
            nextra(i) = keybase * seqsire(i) + i
            nextra(nobs + i) = keybase * seqdam(i) + i
        Next i
        ' Shell-type sort: gaps halve from N/2, and for each gap, passes repeat until one makes no
        ' swap. For N 10 the gaps are 5, 2 and 1. Sorting groups the children under each parent in
        ' ascending parent order.
        Noffset = Int(N / 2)
        Do While Noffset > 0
            Limit = N - Noffset
            LastSwap = 1
            Do While LastSwap <> 0
                LastSwap = 0
                For i = 1 To Limit
                    If nextra(i) > nextra(i + Noffset) Then
                        hold = nextra(i)
                        nextra(i) = nextra(i + Noffset)
                        nextra(i + Noffset) = hold
                        LastSwap = i
                    End If
                Next i
                ' The next pass stops at the last swap, because beyond it the elements at this gap
                ' are already ordered.
                Limit = LastSwap - Noffset
            Loop
            Noffset = Int(Noffset / 2)
            ' Adds one star per gap as progress, while DoEvents keeps the window responsive.
            Pedigree.Activitybox.Text = (Pedigree.Activitybox.Text & "*")
            Application.DoEvents()
        Loop

        k = 0

        'ORDERED from 1 to nobs
        For i = 1 To N - 1
            ' Keys not above keybase belong to unknown parents; such a key is just the child index
            ' and is skipped. Equal adjacent keys come from a child whose sire and dam are the
            ' same, and only the last copy is kept.
            If nextra(i) > keybase Then
                If Not nextra(i) = nextra(i + 1) Then
                    k = k + 1
                    ' With keybase=1000, the key 12007 gives child 7 here and parent 12 on the next
                    ' line.
                    progeny(k) = nextra(i) - keybase * Int(nextra(i) / keybase)
                    ' nextra is reused to hold the parent of progeny(k). Because k never exceeds
                    ' i, this write cannot touch a key still to be read.
                    nextra(k) = Int(nextra(i) / keybase)
                End If
            End If
        Next i

        'Last element
        i = N
        ' The loop above compares each key with the next, so the last key is handled here without
        ' a duplicate test.
        If nextra(i) > keybase Then
            k = k + 1
            progeny(k) = nextra(i) - keybase * Int(nextra(i) / keybase)
            nextra(k) = Int(nextra(i) / keybase)
        End If

        'Find progpoint(i)
        If k > 0 Then progpoint(nextra(1)) = 1   'Progeny of individual with lowest id number start at progeny(1)
        ' Each parent's block starts where the parent value rises. For example, parents 3, 3, 8 in
        ' positions 1 to 3 give progpoint(3) = 1 and progpoint(8) = 3.
        For i = 2 To k
            If nextra(i) > nextra(i - 1) Then
                progpoint(nextra(i)) = i
            End If
        Next i
        ' Relocate gives a hidden individual its single child's position, so one with zero or
        ' several children is made visible.
        For i = 1 To nobs
            If ShowMe(i) = 0 And Not nprog(i) = 1 Then
                ShowMe(i) = 1 : HoldShowMe(i) = 1
                MsgBox(ID(i) & ": ShowMe value set to 1 as it does not have exactly one progeny")
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Computes the whole layout from the current arrays and draws it if AutoRefresh is on. It
    ''' shows menu items for the optional fields, resets ShowMe, places rows and slots, sets the
    ''' scale, spreads and untangles rows, and builds brushes. ProcessPedFile and reload call it
    ''' after FillProgeny, whose progeny index it uses.
    ''' </summary>
    Public Sub Setup()
        Dim i, j, k, temp As Integer
        Dim ps() As Integer

        ReDim ps(nobs)
        ReDim posx(nobs)
        ReDim posy(nobs)
        ReDim plotx(nobs)
        ReDim ploty(nobs)
        ReDim onscreen(nobs)

        ' Each optional field found by ProcessPedFile makes its menu item visible, enabled and
        ' checked.
        If UseTierCrit Then
            Pedigree.UseTierInfoToolStripMenuItem.Visible = True
            Pedigree.UseTierInfoToolStripMenuItem.Enabled = True
            Pedigree.UseTierInfoToolStripMenuItem.Checked = True
        End If
        If UseSireNote Then
            Pedigree.AnSireToolStripMenuItem.Visible = True
            Pedigree.AnSireToolStripMenuItem.Enabled = True
            Pedigree.AnSireToolStripMenuItem.Checked = True
        End If
        If UseDamNote Then
            Pedigree.AnDamToolStripMenuItem.Visible = True
            Pedigree.AnDamToolStripMenuItem.Enabled = True
            Pedigree.AnDamToolStripMenuItem.Checked = True
        End If
        ' When hiding is available, ShowMe is restored from HoldShowMe; otherwise it is set to 1
        ' for everyone, undoing any earlier hiding.
        If UseHideInd Then
            Pedigree.HideIndToolStripMenuItem.Visible = True
            Pedigree.HideIndToolStripMenuItem.Enabled = True
            Pedigree.HideIndToolStripMenuItem.Checked = True
            For i = 1 To nobs
                ShowMe(i) = HoldShowMe(i)
            Next i
        Else
            For i = 1 To nobs
                ShowMe(i) = 1
            Next i
        End If

        ' Locate adds 1 before use, so the first founder gets column 0.
        posxbase = -1   ' screen offset

        ScreenFontSize = 10
        ScreenFontHeight = ScreenFontSize + 1
        ScreenFont = New Font("Verdana", ScreenFontSize)


        ' offy depends on NumFieldsShown, so it is recomputed here before any drawing.
        Call offxy(offx, offy, offyup)

        Pedigree.Activitybox.Text = "Location ..."
        Application.DoEvents()

        'If tier information given then use it to get levels
        If UseTierCrit = True Then
            'Find plotting order and Y coordinate
            For i = 1 To nobs
                ps(i) = i
            Next i
            ' Sorts individual indices by TierCrit with the same gap method as FillProgeny; equal
            ' tiers end in no particular order.
            Noffset = Int(nobs / 2)
            Do While Noffset > 0
                Limit = nobs - Noffset
                LastSwap = 1
                Do While LastSwap <> 0
                    LastSwap = 0
                    For i = 1 To Limit
                        If TierCrit(ps(i)) > TierCrit(ps(i + Noffset)) Then
                            temp = ps(i)
                            ps(i) = ps(i + Noffset)
                            ps(i + Noffset) = temp
                            LastSwap = i
                        End If
                    Next i
                    Limit = LastSwap - Noffset
                Loop
                Noffset = Int(Noffset / 2)
            Loop
            ' Rows count distinct tier values in sorted order, so gaps between values do not
            ' matter. For example, tiers 5, 5, 9 and 12 give rows 0, 0, 1 and 2.
            k = 0
            posy(ps(1)) = k  'you've got to start somewhere
            For i = 2 To nobs
                If TierCrit(ps(i)) > TierCrit(ps(i - 1)) Then k = k + 1
                posy(ps(i)) = k
            Next i
            For i = 1 To nobs
                ploty(i) = posy(i)
            Next i
        End If

        ' Locate and Locate_FixTier read values already computed for an individual's parents, so
        ' their results are consistent when parents have lower indices than their children.
        If UseTierCrit = True Then
            For i = 1 To nobs
                Call Locate_FixTier(i)
            Next i
        Else
            For i = 1 To nobs
                Call Locate(i)
            Next i
        End If

        Displaymode = "all"
        ' Drop lowers ancestors toward their children. With tier information the rows are already
        ' fixed, so it is skipped.
        If UseTierCrit = False Then
            Pedigree.Activitybox.Text = "Dropping levels ..."
            Application.DoEvents()
            Drop()
        End If

        Pedigree.Activitybox.Text = "Relocation ..."
        Application.DoEvents()
        ' Relocate turns rows into slots and sets posxMax, posyMax and occupant, which
        ' Normalscale, SpreadPedigree and SwapParents all read.
        Relocate()
        If AutoRefresh Then Pedigree.Activitybox.Text = "Spreading and displaying ..."
        ' Normalscale runs before SpreadPedigree so that the hit-test pixel ranges use the new
        ' world scale.
        Call Normalscale()  'normalize scale
        SpreadPedigree()
        Pedigree.Activitybox.Text = "Horizontal adjustments ..."
        Application.DoEvents()

        ' SwapParents needs the occupant array and the spread plotx values set above.
        SwapParents()
        Call FindShade()
        MyFieldKey.FillKey()
        MyFieldChooser.FillBox()
        Pedigree.ToolStrip1.Enabled = True
        Pedigree.MenuStrip1.Enabled = True
        If Proband > 0 Then
            Pedigree.Activitybox.Text = "Proband = " & ID(Proband)
        Else
            Pedigree.Activitybox.Text = "Ready"
        End If
        ' For pedigrees above 20000 individuals, automatic redrawing is switched off with a
        ' message unless it has been overridden.
        If AutoRefreshSettingOverridden = False Then
            If nobs > 20000 Then
                Pedigree.ToolStripButRefresh.Text = "Refresh now. [Right-Click to reinstate automatic refreshing]"
                Pedigree.ToolStripButRefresh.Image = RefreshImg
                AutoRefresh = False
                MsgBox("Automatic updating of the display switched off due to >20000 individuals in pedigree" & vbCr & vbCr & "Right-Click the refresh button to reinstate automatic updating")
            End If
        End If
        If AutoRefresh Then Call Display()

        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Gives a founder row 0 and the next free column. Otherwise it gives a row one past its
    ''' lower-drawn parent and an x taken from a parent; Relocate later replaces that x with a slot
    ''' number. For example, a sire with plotx 3 and 4 children puts each child at plotx 6.
    ''' </summary>
    Public Sub Locate(ByVal i As Integer)
        'Locate position of animal i in pedigree
        'Note, posy(i) as calculated here is provisional and may change later.

        If seqsire(i) = 0 And seqdam(i) = 0 Then
            posxbase = posxbase + 1
            plotx(i) = posxbase
            posy(i) = 0
            ploty(i) = posy(i)
            onscreen(i) = 1
            Exit Sub
        End If
        If seqdam(i) = 0 Then
            plotx(i) = plotx(seqsire(i)) + nprog(seqsire(i)) - 1
            posy(i) = posy(seqsire(i)) + 1
            ploty(i) = posy(i)
            onscreen(i) = 1
            Exit Sub
        End If
        If seqsire(i) = 0 Then
            plotx(i) = plotx(seqdam(i)) + nprog(seqdam(i)) - 1
            posy(i) = posy(seqdam(i)) + 1
            ploty(i) = posy(i)
            onscreen(i) = 1
            Exit Sub
        End If
        ' With both parents known, the row is one past the larger parent row, so the child sits
        ' below both.
        plotx(i) = plotx(seqsire(i)) + nprog(seqsire(i)) - 1
        posy(i) = bigger(posy(seqsire(i)), posy(seqdam(i))) + 1
        ploty(i) = posy(i)
        onscreen(i) = 1
    End Sub
    ''' <summary>
    ''' Works like Locate but leaves posy and ploty alone, since Setup has already set them from the
    ''' tiers.
    ''' </summary>
    Public Sub Locate_FixTier(ByVal i As Integer)
        'Locate horizontal position of animal i in pedigree
        'posy(i) is already fixed by the tier information.


        If seqsire(i) = 0 And seqdam(i) = 0 Then
            posxbase = posxbase + 1
            plotx(i) = posxbase
            onscreen(i) = 1
            Exit Sub
        End If

        If seqdam(i) = 0 Then
            plotx(i) = plotx(seqsire(i)) + nprog(seqsire(i)) - 1
            onscreen(i) = 1
            Exit Sub
        End If

        If seqsire(i) = 0 Then
            plotx(i) = plotx(seqdam(i)) + nprog(seqdam(i)) - 1
            onscreen(i) = 1
            Exit Sub
        End If

        plotx(i) = plotx(seqsire(i)) + nprog(seqsire(i)) - 1
        onscreen(i) = 1
    End Sub

    ''' <summary>
    ''' Moves each parent to the row just above its nearest child, repeating until no parent moves,
    ''' because lowering one parent can let its own parents move too. For example, a founder on row
    ''' 0 with children on rows 3 and 5 ends on row 2.
    ''' </summary>
    Public Sub Drop()
        Dim changed, k, i, j, jj As Integer
        'minimizes level of an ancestor so it loses only one degree of freedom
        Do
            changed = 0
            'Each parent goes one level above its lowest progeny
            For k = 1 To nobs
                If nprog(k) > 0 Then
                    j = 99
                    For jj = 1 To nprog(k)
                        i = progeny(progpoint(k) + jj - 1)
                        If posy(i) < j Then j = posy(i)
                    Next jj
                    ' changed is set only when the parent moves to a higher row number; the
                    ' assignment below happens either way.
                    If posy(k) < j - 1 Then
                        changed = 1
                    End If
                    posy(k) = j - 1
                End If
                If posy(k) < 0 Then MsgBox("Error in Drop, posy(i)<0")
            Next k
            ' ploty follows posy after each round.
            For k = 1 To nobs
                ploty(k) = posy(k)
            Next k

        Loop While changed = 1

    End Sub
    ''' <summary>
    ''' Converts rows into slot numbers: within each row, individuals get slots 0, 1, 2 and so on in
    ''' index order. Hidden individuals are then moved onto their child's position, and occupant is
    ''' filled with the shown individuals.
    ''' </summary>
    Public Sub Relocate()
        Dim k As Integer
        ReDim px(999)
        ReDim pxmax(999)
        ReDim PixelXmin(999)
        ReDim PixelXmax(999)
        posyMax = 0

        ' For example, individuals 1 to 5 on rows 0, 0, 1, 0, 1 get slots 0, 1, 0, 2, 1, giving
        ' pxmax 2 for row 0, pxmax 1 for row 1, and posxMax 2.
        For k = 1 To nobs
            If posy(k) > posyMax Then posyMax = posy(k)
            posx(k) = px(posy(k))
            plotx(k) = posx(k)
            px(posy(k)) = px(posy(k)) + 1
        Next k
        posxMax = 0
        For k = 0 To posyMax
            If px(k) - 1 > posxMax Then posxMax = px(k) - 1
            pxmax(k) = px(k) - 1
            px(k) = -1
        Next k

        'Set positions of those individuals to be hidden
        'Individual j has parent(s) to be hidden k...
        'a) goes down parental chain j->k->...
        'b) stops and kills progeny list of parent when parent no longer hidden.

        For k = nobs To 1 Step -1
            ' Runs from the highest index down. When a child has a higher index than its parent,
            ' the child already holds its final position and ShadowPositionHolder, so a chain of
            ' hidden ancestors collapses onto the first shown descendant.
            ShadowPositionHolder(k) = 0
            If ShowMe(k) = 0 Then
                posx(k) = posx(progeny(progpoint(k)))
                posy(k) = posy(progeny(progpoint(k)))

                If ShowMe(progeny(progpoint(k))) = 0 Then
                    ShadowPositionHolder(k) = ShadowPositionHolder(progeny(progpoint(k)))
                Else
                    ShadowPositionHolder(k) = progeny(progpoint(k))
                End If

                ploty(k) = posy(k)
                If Not nprog(k) = 1 Then MsgBox("Should not get here!!!")
            End If
        Next k

        ' Hidden individuals are left out, so the slot first given to each of them stays 0.
        ReDim occupant(posxMax, posyMax)
        occupantdimmed = 1
        For k = 1 To nobs
            If ShowMe(k) > 0 Then
                occupant(posx(k), posy(k)) = k
            End If
        Next k

    End Sub
    ''' <summary>
    ''' Sets the world rectangle so the layout fills the picture within the margins, with extra room
    ''' at the bottom for label lines beyond the first, and saves it as the unzoomed scale.
    ''' </summary>
    Public Sub Normalscale()
        Dim a, temp As Single
        temp = PicH + ScreenFontHeight * (NumFieldsShown - 1)  'To make sure coordinates are protected for both page and screen

        ' a is the bottom margin grown for extra label lines. With MarginT and MarginB 0.1, PicH
        ' 480, ScreenFontHeight 11 and three shown fields, temp is 502 and a is 1.2 × 502 / 480 −
        ' 1.1 ≈ 0.155. With one field, a equals MarginB.
        a = ((1.0# + MarginT + MarginB) * temp / PicH) - (1.0# + MarginT)
        x1 = (-1) * MarginL * posxMax
        y1 = (1.0# + a) * posyMax
        x2 = (1.0# + MarginR) * posxMax
        y2 = (-1) * MarginT * posyMax
        ' y1 is the bottom and y2 the top, so for posyMax above 0, PicScale gets a negative Ydiff
        ' and row numbers grow downward on screen.
        x1n = x1 : x2n = x2 : y1n = y1 : y2n = y2
        Call PicScale(x1, y1, x2, y2)
        XbotN = Xbot : YtopN = Ytop
        XdiffN = Xdiff : YdiffN = Ydiff
    End Sub
    ''' <summary>
    ''' Redraws the full view, or in a part view clears the picture and redraws the current
    ''' selection.
    ''' </summary>
    Public Sub ReFreshPed()
        If Displaymode = "all" Then
            Call Display()
        Else
            GraphPed.Clear(Pedigree.PedPic.BackColor)
            PartPedigree()
        End If
    End Sub
    ''' <summary>
    ''' Redraws the whole pedigree onto BitmapPed in this order: bonds, then label lines, then
    ''' notes. It copies to the picture every 1000 individuals and at the end.
    ''' </summary>
    Public Sub Display()
        On Error Resume Next
        ' The pen is rebuilt from the current background colour so that the blanking stroke under
        ' combined bonds matches the picture.
        myPenBG = New Pen(Pedigree.PedPic.BackColor)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        GraphPed.Clear(Pedigree.PedPic.BackColor)
        Pedigree.PedPic.CreateGraphics.DrawImage(BitmapPed, 0, 0)
        Application.DoEvents()

        Dim i, j, iv, ih As Integer

        ' Each bond runs from offyup above the child's label to offy below the parent's label,
        ' offset offx to the right at both ends.
        If arcs = 0 Then
            For i = 1 To nobs
                If ShowMe(seqsire(i)) > 0 Then GraphPed.DrawLine(myPenM, PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqsire(i))) + offx, PicY(ploty(seqsire(i))) + offy)  'Draw male bonds
                If ShowMe(seqdam(i)) > 0 Then GraphPed.DrawLine(myPenF, PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqdam(i))) + offx, PicY(ploty(seqdam(i))) + offy)  ' Draw female bonds
                ' When sire and dam are the same individual, the line is first blanked in the
                ' background colour and then redrawn with the combined pen.
                If ShowMe(seqdam(i)) > 0 And seqdam(i) = seqsire(i) Then
                    GraphPed.DrawLine(myPenBG, PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqdam(i))) + offx, PicY(ploty(seqdam(i))) + offy)
                    GraphPed.DrawLine(myPenMF, PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqdam(i))) + offx, PicY(ploty(seqdam(i))) + offy)  ' Draw bisexual bonds
                End If
                ' Intermediate copies every 1000 individuals show progress on large pedigrees.
                If i Mod 1000 = 0 Then
                    Pedigree.PedPic.CreateGraphics.DrawImage(BitmapPed, 0, 0)
                    Application.DoEvents()
                End If
            Next i
        ElseIf arcs = 1 Then
            ' Only bonds spanning more than one row become arcs, curving past the rows in between.
            For i = 1 To nobs
                If ShowMe(seqsire(i)) > 0 Then
                    j = posy(i) - posy(seqsire(i))   'effectively number of generations of difference
                    If j = 1 Then
                        GraphPed.DrawLine(myPenM, PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqsire(i))) + offx, PicY(ploty(seqsire(i))) + offy)
                    Else
                        Call ArcDraw(PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqsire(i))) + offx, PicY(ploty(seqsire(i))) + offy, myPenM)
                    End If
                End If
                If ShowMe(seqdam(i)) > 0 Then
                    j = posy(i) - posy(seqdam(i))
                    If j = 1 Then
                        GraphPed.DrawLine(myPenF, PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqdam(i))) + offx, PicY(ploty(seqdam(i))) + offy)
                        If seqdam(i) = seqsire(i) Then
                            GraphPed.DrawLine(myPenMF, PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqdam(i))) + offx, PicY(ploty(seqdam(i))) + offy)
                        End If

                    Else
                        ' Sire arcs run from child to sire and dam arcs from dam to child. ArcDraw
                        ' bulges to one side of its direction, so sire and dam arcs bow to
                        ' opposite sides.
                        Call ArcDraw(PicX(plotx(seqdam(i))) + offx, PicY(ploty(seqdam(i))) + offy, PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, myPenF)
                        If seqdam(i) = seqsire(i) Then
                            Call ArcDraw(PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqdam(i))) + offx, PicY(ploty(seqdam(i))) + offy, myPenMF)
                        End If
                    End If
                End If
                If i Mod 1000 = 0 Then
                    Pedigree.PedPic.CreateGraphics.DrawImage(BitmapPed, 0, 0)
                    Application.DoEvents()
                End If
            Next i
        ElseIf arcs = 2 Then
            For i = 1 To nobs
                If ShowMe(seqsire(i)) > 0 Then
                    Call ArcDraw(PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqsire(i))) + offx, PicY(ploty(seqsire(i))) + offy, myPenM)
                End If
                If ShowMe(seqdam(i)) > 0 Then
                    Call ArcDraw(PicX(plotx(seqdam(i))) + offx, PicY(ploty(seqdam(i))) + offy, PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, myPenF)
                End If
                If i Mod 1000 = 0 Then
                    Pedigree.PedPic.CreateGraphics.DrawImage(BitmapPed, 0, 0)
                    Application.DoEvents()
                End If
            Next i
        End If

        'Output data strings
        For i = 1 To nobs
            ' Labels are drawn after all bonds so the text lies on top: one line per shown field,
            ' ScreenFontHeight pixels apart.
            If ShowMe(i) > 0 Then
                For j = 1 To NumFieldsShown
                    GraphPed.DrawString(Record(i, FieldShown(j)), ScreenFont, MyBrush(i, j), PicX(plotx(i)), PicY(ploty(i)) + ScreenFontHeight * (j - 1))
                Next j
            End If
        Next i

        ' Each note sits at the middle of its bond, over a disc of radius ScreenFontSize. ArcMid
        ' gives that middle when the bond is an arc; otherwise the straight-line midpoint is used.
        If UseSireNote Then
            For i = 1 To nobs
                If ShowMe(seqsire(i)) > 0 And ShowSireNote(i) Then
                    If arcs = 2 Or (arcs = 1 And posy(i) - posy(seqsire(i)) > 1) Then
                        Call ArcMid(PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqsire(i))) + offx, PicY(ploty(seqsire(i))) + offy, ih, iv)
                    Else
                        ih = offx + (PicX(plotx(i)) + PicX(plotx(seqsire(i)))) / 2
                        iv = (PicY(ploty(i)) - offyup + PicY(ploty(seqsire(i))) + offy) / 2
                    End If

                    GraphPed.FillEllipse(myBrushBackground, ih - ScreenFontSize, iv - ScreenFontSize, 2 * ScreenFontSize, 2 * ScreenFontSize)

                    GraphPed.DrawString(SireNote(i), ScreenFont, myBrushW, ih - ScreenFontSize + 1, iv - ScreenFontSize + 1)
                End If
            Next i
        End If
        If UseDamNote Then
            For i = 1 To nobs
                If ShowMe(seqdam(i)) > 0 And ShowDamNote(i) Then
                    If arcs = 2 Or (arcs = 1 And posy(i) - posy(seqdam(i)) > 1) Then
                        Call ArcMid(PicX(plotx(seqdam(i))) + offx, PicY(ploty(seqdam(i))) + offy, PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, ih, iv)
                    Else
                        ih = offx + (PicX(plotx(i)) + PicX(plotx(seqdam(i)))) / 2
                        iv = (PicY(ploty(i)) - offyup + PicY(ploty(seqdam(i))) + offy) / 2
                    End If
                    GraphPed.FillEllipse(myBrushBackground, ih - ScreenFontSize, iv - ScreenFontSize, 2 * ScreenFontSize, 2 * ScreenFontSize)

                    GraphPed.DrawString(DamNote(i), ScreenFont, myBrushW, ih - ScreenFontSize + 1, iv - ScreenFontSize + 1)
                End If
            Next i
        End If

        Pedigree.PedPic.CreateGraphics.DrawImage(BitmapPed, 0, 0)
        Application.DoEvents()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Draws individual i and flags it. Its parent bonds are drawn unless only Dec is set, and its
    ''' child bonds unless only Anc is set, so equal flags draw both. Each shown parent and every
    ''' child is flagged for reload as well.
    ''' </summary>
    Public Sub Displayproband(ByVal i As Integer, ByVal Anc As Boolean, ByVal Dec As Boolean)
        'i=id number (sequence in array)
        'posx(i),posy(i) coordinates with posy(i)=0 being bottom
        'Anc is true if display bonds to sire and dam
        'Dec is true if display bonds to progeny

        If nobs = 0 Then Exit Sub
        On Error Resume Next
        Dim ihn, ivn As Integer
        Dim j, N, k As Integer
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        'Draw individual
        If ShowMe(i) <> 0 Then
            For j = 1 To NumFieldsShown  'Loop thru field data output
                GraphPed.DrawString(Record(i, FieldShown(j)), ScreenFont, MyBrush(i, j), PicX(plotx(i)), PicY(ploty(i)) + ScreenFontHeight * (j - 1))
            Next j
        End If
        ReloadFlag(i) = 1

        'Draw sire
        If Dec And Not Anc Then GoTo 1

        ' An unknown parent reads ShowMe(0), which is 0.
        If ShowMe(seqsire(i)) > 0 Then  'no sire bond if the sire is hidden

            'y-difference to the linked individual
            k = posy(i) - posy(seqsire(i))

            ' Uses the same straight-or-arc rule and directions as Display, so a part view matches
            ' the full view.
            If arcs = 2 Or (arcs = 1 And k > 1) Then
                Call ArcDraw(PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqsire(i))) + offx, PicY(ploty(seqsire(i))) + offy, myPenM)
                If UseSireNote Then
                    If ShowSireNote(i) Then
                        Call ArcMid(PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqsire(i))) + offx, PicY(ploty(seqsire(i))) + offy, ihn, ivn)

                    End If
                End If
            Else
                GraphPed.DrawLine(myPenM, PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqsire(i))) + offx, PicY(ploty(seqsire(i))) + offy)
                If seqdam(i) = seqsire(i) Then
                    GraphPed.DrawLine(myPenBG, PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqdam(i))) + offx, PicY(ploty(seqdam(i))) + offy)
                    GraphPed.DrawLine(myPenMF, PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqdam(i))) + offx, PicY(ploty(seqdam(i))) + offy)
                End If

                If UseSireNote Then
                    If ShowSireNote(i) Then
                        ihn = offx + (PicX(plotx(i)) + PicX(plotx(seqsire(i)))) / 2
                        ivn = (PicY(ploty(i)) - offyup + PicY(ploty(seqsire(i))) + offy) / 2
                    End If
                End If
            End If
            ' The note disc uses the midpoint computed in whichever branch ran above.
            If UseSireNote Then
                If ShowSireNote(i) Then
                    GraphPed.FillEllipse(myBrushBackground, ihn - ScreenFontSize, ivn - ScreenFontSize, 2 * ScreenFontSize, 2 * ScreenFontSize)

                    GraphPed.DrawString(SireNote(i), ScreenFont, myBrushW, ihn - ScreenFontSize + 1, ivn - ScreenFontSize + 1)
                End If
            End If
            'Draw field data for sire
            For j = 1 To NumFieldsShown
                GraphPed.DrawString(Record(seqsire(i), FieldShown(j)), ScreenFont, MyBrush(seqsire(i), j), PicX(plotx(seqsire(i))), PicY(ploty(seqsire(i))) + ScreenFontHeight * (j - 1))

            Next j
            ReloadFlag(seqsire(i)) = 1
        End If

        If ShowMe(seqdam(i)) > 0 Then  'no dam bond if the dam is hidden

            k = posy(i) - posy(seqdam(i))
            If arcs = 2 Or (arcs = 1 And k > 1) Then
                Call ArcDraw(PicX(plotx(seqdam(i))) + offx, PicY(ploty(seqdam(i))) + offy, PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, myPenF)
                If UseDamNote Then
                    If ShowDamNote(i) Then
                        Call ArcMid(PicX(plotx(seqdam(i))) + offx, PicY(ploty(seqdam(i))) + offy, PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, ihn, ivn)
                    End If
                End If
            Else
                GraphPed.DrawLine(myPenF, PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqdam(i))) + offx, PicY(ploty(seqdam(i))) + offy)
                If seqdam(i) = seqsire(i) Then
                    GraphPed.DrawLine(myPenBG, PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqdam(i))) + offx, PicY(ploty(seqdam(i))) + offy)
                    GraphPed.DrawLine(myPenMF, PicX(plotx(i)) + offx, PicY(ploty(i)) - offyup, PicX(plotx(seqdam(i))) + offx, PicY(ploty(seqdam(i))) + offy)
                End If
                If UseDamNote Then
                    If ShowDamNote(i) Then
                        ihn = offx + (PicX(plotx(i)) + PicX(plotx(seqdam(i)))) / 2
                        ivn = (PicY(ploty(i)) - offyup + PicY(ploty(seqdam(i))) + offy) / 2
                    End If
                End If
            End If
            If UseDamNote Then
                If ShowDamNote(i) Then
                    GraphPed.FillEllipse(myBrushBackground, ihn - ScreenFontSize, ivn - ScreenFontSize, 2 * ScreenFontSize, 2 * ScreenFontSize)
                    GraphPed.DrawString(DamNote(i), ScreenFont, myBrushW, ihn - ScreenFontSize + 1, ivn - ScreenFontSize + 1)
                End If
            End If
            'Draw field data for dam
            For j = 1 To NumFieldsShown
                GraphPed.DrawString(Record(seqdam(i), FieldShown(j)), ScreenFont, MyBrush(seqdam(i), j), PicX(plotx(seqdam(i))), PicY(ploty(seqdam(i))) + ScreenFontHeight * (j - 1))
            Next j
            ReloadFlag(seqdam(i)) = 1
        End If

        ' All done with parents if Dec is false
1:      If Anc And Not Dec Then Exit Sub

        'Draw progeny
        For j = 1 To nprog(i)  'draws bonds from bottom center of proband to top center of progeny
            k = progeny(progpoint(i) + j - 1)
            ' A nonzero product counts as True.
            If ShowMe(i) * ShowMe(k) Then 'no bond to hidden progeny
                N = posy(k) - posy(i)
                ' The bond is straight when arcs is 0, or when arcs is 1 and the child is on the
                ' next row. The pen depends on which parent i is, with the combined pen when i is
                ' both.
                If arcs = 0 Or (arcs = 1 And N = 1) Then
                    'Direct test for bisexuality
                    If seqdam(k) = seqsire(k) Then
                        GraphPed.DrawLine(myPenMF, PicX(plotx(i)) + offx, PicY(ploty(i)) + offy, PicX(plotx(k)) + offx, PicY(ploty(k)) - offyup)
                    ElseIf seqsire(k) = i Then
                        GraphPed.DrawLine(myPenM, PicX(plotx(i)) + offx, PicY(ploty(i)) + offy, PicX(plotx(k)) + offx, PicY(ploty(k)) - offyup)
                    ElseIf seqdam(k) = i Then
                        GraphPed.DrawLine(myPenF, PicX(plotx(i)) + offx, PicY(ploty(i)) + offy, PicX(plotx(k)) + offx, PicY(ploty(k)) - offyup)
                    End If
                    ' Notes belong to the child k, so the child's note for this parent is drawn
                    ' here from the parent's side.
                    If i = seqsire(k) Then
                        If UseSireNote Then
                            If ShowSireNote(k) Then
                                ihn = offx + (PicX(plotx(k)) + PicX(plotx(i))) / 2
                                ivn = (PicY(ploty(k)) - offyup + PicY(ploty(i)) + offy) / 2
                                GraphPed.FillEllipse(myBrushBackground, ihn - ScreenFontSize, ivn - ScreenFontSize, 2 * ScreenFontSize, 2 * ScreenFontSize)
                                GraphPed.DrawString(SireNote(k), ScreenFont, myBrushW, ihn - ScreenFontSize + 1, ivn - ScreenFontSize + 1)
                            End If
                        End If
                    End If

                    If i = seqdam(k) Then
                        If UseDamNote Then
                            If ShowDamNote(k) Then
                                ihn = offx + (PicX(plotx(k)) + PicX(plotx(i))) / 2
                                ivn = (PicY(ploty(k)) - offyup + PicY(ploty(i)) + offy) / 2
                                GraphPed.FillEllipse(myBrushBackground, ihn - ScreenFontSize, ivn - ScreenFontSize, 2 * ScreenFontSize, 2 * ScreenFontSize)
                                GraphPed.DrawString(DamNote(k), ScreenFont, myBrushW, ihn - ScreenFontSize + 1, ivn - ScreenFontSize + 1)
                            End If
                        End If
                    End If

                Else
                    ' Arc directions match Display: child to sire, and dam to child.
                    If i = seqsire(k) Then
                        Call ArcDraw(PicX(plotx(k)) + offx, PicY(ploty(k)) - offyup, PicX(plotx(i)) + offx, PicY(ploty(i)) + offy, myPenM)
                        If UseSireNote Then
                            If ShowSireNote(k) Then
                                Call ArcMid(PicX(plotx(k)) + offx, PicY(ploty(k)) - offyup, PicX(plotx(i)) + offx, PicY(ploty(i)) + offy, ihn, ivn)
                                GraphPed.FillEllipse(myBrushBackground, ihn - ScreenFontSize, ivn - ScreenFontSize, 2 * ScreenFontSize, 2 * ScreenFontSize)
                                GraphPed.DrawString(SireNote(k), ScreenFont, myBrushW, ihn - ScreenFontSize + 1, ivn - ScreenFontSize + 1)
                            End If
                        End If
                    End If

                    If i = seqdam(k) Then
                        Call ArcDraw(PicX(plotx(i)) + offx, PicY(ploty(i)) + offy, PicX(plotx(k)) + offx, PicY(ploty(k)) - offyup, myPenF)
                        If UseDamNote Then
                            If ShowDamNote(k) Then
                                Call ArcMid(PicX(plotx(i)) + offx, PicY(ploty(i)) + offy, PicX(plotx(k)) + offx, PicY(ploty(k)) - offyup, ihn, ivn)
                                GraphPed.FillEllipse(myBrushBackground, ihn - ScreenFontSize, ivn - ScreenFontSize, 2 * ScreenFontSize, 2 * ScreenFontSize)
                                GraphPed.DrawString(DamNote(k), ScreenFont, myBrushW, ihn - ScreenFontSize + 1, ivn - ScreenFontSize + 1)
                            End If
                        End If
                    End If
                End If
            End If
            ' The child's label is drawn even when its bond is not, and the child is flagged for
            ' reload even when hidden.
            If ShowMe(k) <> 0 Then
                For N = 1 To NumFieldsShown
                    GraphPed.DrawString(Record(k, FieldShown(N)), ScreenFont, MyBrush(k, N), PicX(plotx(k)), PicY(ploty(k)) + ScreenFontHeight * (N - 1))
                Next N
            End If
            ReloadFlag(k) = 1
        Next j
    End Sub
    ''' <summary>
    ''' Shortens horizontal bonds by swapping pairs of individuals within a row. Cycles alternate
    ''' the direction in which rows are visited, and the number of cycles falls as the pedigree
    ''' grows. At the end, hidden individuals take the position of their ShadowPositionHolder.
    ''' </summary>
    Public Sub SwapParents()
        Dim ai, ak, j, i, iadd, ncycle, oldi, oldj, ti As Integer
        Dim tempshift(posxMax), d As Single
        Dim maxcycles, m, startx, endx, t As Integer

        If nobs = 0 Then
            Beep()
            Exit Sub
        End If

        'set up sensible maximum number of cycles dependent upon size of pedigrees
        maxcycles = 0
        ' Limits the number of sweeps by pedigree size. Above 8000 individuals, maxcycles stays
        ' 0 and no swapping is done.
        If nobs <= 1000 Then
            maxcycles = 5
        ElseIf nobs <= 2000 Then
            maxcycles = 3
        ElseIf nobs <= 5000 Then
            maxcycles = 2
        ElseIf nobs <= 8000 Then
            maxcycles = 1
        End If

        If maxcycles = 0 Then Exit Sub
        If nobs > 20000 And Displaymode = "all" Then
            HoldStr = ""
            HoldStr = HoldStr & "   You have " & Str(nobs) & " individuals here, optimisation will be slow." & vbCr & vbCr
            HoldStr = HoldStr & "          Consider optimising just part of the pedigree." & vbCr & vbCr
            HoldStr = HoldStr & "              Click 'Cancel' to abort optimisation." & vbCr & vbCr
            If MsgBox(HoldStr, MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, "Ready for a coffee break?") = MsgBoxResult.Cancel Then Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' t flips sign each cycle: a negative t runs rows 0 to posyMax, and a positive t runs from
        ' posyMax down to 0.
        t = -1   'start from posyMax and move down to 0
        ncycle = 0
        'start big loop
10:
        m = 0
        ncycle = ncycle + 1
        If t > 0 Then
            ai = posyMax : iadd = 0 : ti = -1
        End If
        If t < 0 Then
            ai = 0 : iadd = posyMax : ti = 1
        End If

        t = t * (-1)
        ' FIND TOTAL PLOTX VALUE FOR THE PROGENY OF each individual in the chosen row.
        For i = ai To iadd Step ti

            ' tempshift(j) is the sum of plotx over the children and known parents of the
            ' individual in slot j; it moves with that individual when two swap.
            For j = 0 To pxmax(i)
                oldi = occupant(j, i)
                tempshift(j) = SumProg(oldi)

            Next j

            For j = 0 To pxmax(i)
20:             oldi = occupant(j, i)
                If oldi = 0 Then Exit For
                ' Only individuals with a nonzero sex code, that is with children, start a swap;
                ' the partner may be any occupant of the row.
                If Not sex(oldi) = 0 Then
                    'Test how much better it is if i swap posns with other obs in same row
                    For ak = 0 To pxmax(i)
                        If Not ak = j Then 'don't want the same obs
                            oldj = occupant(ak, i)
                            If oldj = 0 Then
                                Exit For
                            Else
                                'difference in plotx value between parents (as progeny now) and parents (in new posn)

                                startx = Math.Abs(tempshift(j) - nprog(oldi) * plotx(oldi) - plotx(seqsire(oldi)) - plotx(seqdam(oldi))) + Math.Abs(tempshift(ak) - nprog(oldj) * plotx(oldj) - plotx(seqsire(oldj)) - plotx(seqdam(oldj)))
                                ' With plotx(0) at 0 the parent terms cancel, leaving, for each
                                ' individual, the absolute difference between the sum of its
                                ' children's plotx and nprog × its own plotx. For example, A at 0
                                ' with children at 4 and 6 costs 10, and B at 5 with one child at
                                ' 1 costs 4, total 14. Swapped, A at 5 costs 0 and B at 0 costs 1,
                                ' so they swap.
                                endx = Math.Abs(tempshift(j) - nprog(oldi) * plotx(oldj) - plotx(seqsire(oldi)) - plotx(seqdam(oldi))) + Math.Abs(tempshift(ak) - nprog(oldj) * plotx(oldi) - plotx(seqsire(oldj)) - plotx(seqdam(oldj)))
                                ' After a swap, the same slot is examined again with its new
                                ' occupant by jumping back to label 20.
                                If endx < startx Then
                                    m = 1
                                    occupant(ak, i) = oldi
                                    occupant(j, i) = oldj
                                    d = tempshift(ak)
                                    tempshift(ak) = tempshift(j)
                                    tempshift(j) = d
                                    d = posx(oldj)
                                    posx(oldj) = posx(oldi)
                                    posx(oldi) = d
                                    d = plotx(oldj)
                                    plotx(oldj) = plotx(oldi)
                                    plotx(oldi) = d
                                    GoTo 20
                                End If
                            End If
                        End If
                    Next ak
                End If
            Next j
        Next i
        ' Another cycle runs only if this one swapped something and the size-based limit allows
        ' it.
        If m = 1 And ncycle < maxcycles Then
            GoTo 10
        End If

        'Put posx appropriately for hidden individuals
        For i = 1 To nobs
            ' Hidden individuals take the final position of the shown descendant they are
            ' collapsed onto.
            If ShowMe(i) = 0 Then
                posx(i) = posx(ShadowPositionHolder(i))
                plotx(i) = plotx(ShadowPositionHolder(i))
            End If
        Next i

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Randomised row adjustment run for the given number of passes. For each individual, a coin
    ''' flip either tries raising its row number by one together with adjacent children, or lowering
    ''' it by one with at most one adjacent parent. A move is kept only if SumVert does not grow,
    ''' and Relocate and SpreadPedigree then rebuild slots and scaling.
    ''' </summary>
    Public Sub SwapVertical(ByVal cycles As Integer)
        Dim i, j, jj, totshift, shift, moved(), MP, hold1, hold2 As Integer
        Dim ratio As Single

        ' moved is indexed by position in the progeny array, whose length ntotprog is at most 2 ×
        ' nobs.
        ReDim moved(2 * nobs)

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        MP = 0
        Do  'number of passes over the pedigree
            MP = MP + 1
            For i = 1 To nobs
                If Rnd() < 0.5 Then
                    'Try moving progeny up
                    If posy(i) < posyMax Then
                        ' hold1 tracks the largest row gap to a child, and hold2 whether any child
                        ' was moved.
                        hold1 = 0 : hold2 = 0
                        For j = progpoint(i) To nprog(i) + progpoint(i) - 1
                            moved(j) = 0
                            If posy(progeny(j)) >= posyMax Then GoTo 30
                            shift = posy(progeny(j)) - posy(i)
                            If shift > hold1 Then hold1 = shift
                            ' A child on the next row is pushed one row further only if none of
                            ' its own children is within one row of it.
                            If shift <= 1 Then
                                'Check whether progeny array (known to hold all the rels) progeny a neighbour
                                For jj = progpoint(progeny(j)) To progpoint(progeny(j)) + nprog(progeny(j)) - 1
                                    If posy(progeny(jj)) - posy(progeny(j)) <= 1 Then GoTo 30 'We can't move progeny up due to neighbouring relatives.
                                Next jj
                                'OK to move progeny up if so far we only have neighbouring progeny
                                posy(progeny(j)) = posy(progeny(j)) + 1
                                moved(j) = 1
                                hold2 = 1
                            End If
                        Next j
                        ' For example, with the sire on row 0, the parent on row 1 and children on
                        ' rows 2 and 4, the child on row 2 is pushed to row 3. The total is then 4
                        ' + 9 + 1 = 14; with the parent on row 2 it is 1 + 4 + 4 = 9, so the move
                        ' is kept.
                        totshift = SumVert(i)
                        If Not totshift = 0 Then
                            posy(i) = posy(i) + 1
                            ratio = totshift / SumVert(i)
                            ' A ratio below 1 means the gaps grew. The move is also undone when
                            ' some child was moved and no child was more than one row away.
                            If ratio < 1 Or (hold2 = 1 And hold1 < 2) Then
                                posy(i) = posy(i) - 1
                                For j = progpoint(i) To nprog(i) + progpoint(i) - 1
                                    If moved(j) = 1 Then
                                        posy(progeny(j)) = posy(progeny(j)) - 1
                                    End If
                                Next j
                            End If
                        End If
                    End If
30:
                Else
                    'Try moving parents down
                    If posy(i) > 0 Then
                        hold2 = 0 : hold1 = 0
                        ' When the sire is on the adjacent row and the dam more than two rows
                        ' away, the sire is moved to one lower row number, provided both its
                        ' parents are more than one row from it. The dam is treated the same way.
                        ' If an adjacent parent cannot move, this individual is skipped.
                        If posy(i) - posy(seqsire(i)) <= 1 And posy(i) - posy(seqdam(i)) > 2 Then
                            'we have a sire, dam and child, where only the sire is next generation
                            If posy(seqsire(i)) - posy(seqsire(seqsire(i))) > 1 And posy(seqsire(i)) - posy(seqdam(seqsire(i))) > 1 Then
                                'it is OK to move sire
                                posy(seqsire(i)) = posy(seqsire(i)) - 1
                                hold2 = 1
                            End If
                        End If
                        If posy(i) - posy(seqsire(i)) <= 1 And hold2 = 0 Then GoTo 35
                        If posy(i) - posy(seqdam(i)) <= 1 And posy(i) - posy(seqsire(i)) > 2 Then
                            'we have a sire, dam and child, where only the dam is next generation
                            If posy(seqdam(i)) - posy(seqsire(seqdam(i))) > 1 And posy(seqdam(i)) - posy(seqdam(seqdam(i))) > 1 Then
                                'it is OK to move dam
                                posy(seqdam(i)) = posy(seqdam(i)) - 1
                                hold1 = 1
                            End If
                        End If
                        If posy(i) - posy(seqdam(i)) <= 1 And hold1 = 0 Then GoTo 35
                        ' Same acceptance test as above; if the move is rejected, the individual
                        ' and any moved parent are put back.
                        totshift = SumVert(i)
                        If Not totshift = 0 Then
                            posy(i) = posy(i) - 1
                            ratio = totshift / SumVert(i)
                            If ratio < 1 Then
                                posy(i) = posy(i) + 1
                                If hold2 = 1 Then posy(seqsire(i)) = posy(seqsire(i)) + 1
                                If hold1 = 1 Then posy(seqdam(i)) = posy(seqdam(i)) + 1
                            End If
                        End If
                    End If
                End If
35:         Next i
            ' ploty follows posy before the next pass.
            For i = 1 To nobs
                ploty(i) = posy(i)
            Next i
        Loop While MP < cycles
        ' Rows have changed, so slots, occupant and the pixel ranges are rebuilt.
        Call Relocate()
        Call SpreadPedigree()
        System.Windows.Forms.Cursor.Current = Cursors.Default
        ReDim moved(0)
    End Sub
    ''' <summary>
    ''' Sums the squared row gaps from individual ii to each child and each known parent. For
    ''' example, a sire one row up and children one and three rows down give 1 + 1 + 9 = 11.
    ''' </summary>
    Private Function SumVert(ByVal ii As Integer)
        Dim j As Integer
        Dim tot As Integer
        tot = 0
        For j = progpoint(ii) To nprog(ii) + progpoint(ii) - 1
            tot = tot + (posy(progeny(j)) - posy(ii)) ^ 2
        Next j
        If seqsire(ii) > 0 Then tot = tot + (posy(ii) - posy(seqsire(ii))) ^ 2
        If seqdam(ii) > 0 Then tot = tot + (posy(ii) - posy(seqdam(ii))) ^ 2
        SumVert = tot
    End Function
    ''' <summary>
    ''' Highlights the label under the pointer. It restores the previously highlighted label in its
    ''' normal brush, then redraws the new one in a brush derived from that label's colour. Row and
    ''' slot come from the same inverse pixel mapping as PartpedigreePrepare.
    ''' </summary>
    Public Sub highlightdisp(ByVal X As Integer, ByVal Y As Integer)
        'Whilst pointer is over screen, highlight the nearest animal

        If HighlightBusy = 1 Then Exit Sub
        If occupantdimmed <> 1 Then Exit Sub
        ' LastHighlighted can exceed nobs after a smaller pedigree or a part pedigree has been
        ' loaded.
        If LastHighlighted > nobs Then LastHighlighted = 1

        Dim i, j, k As Integer
        Dim hb As System.Drawing.Brush

        ' HighlightBusy blocks re-entry while a highlight is being drawn, since DoEvents below can
        ' deliver another pointer event. It is cleared on every exit path after this point.
        HighlightBusy = 1

        If posyMax = 0 Then
            i = 0
        Else
            i = posyMax * (Y - PixelYmin) / (PixelYmax - PixelYmin) 'continuous scale variable for y
        End If

        If i > posyMax Then i = posyMax
        If i < 0 Then i = 0
        ' Row and slot are clamped to the layout, and an empty slot exits without drawing.
        If pxmax(i) = 0 Then
            j = 0
        Else
            If spread = 0 Then
                If posxMax = 0 Then
                    j = 0
                Else
                    j = posxMax * (X - PixelXmin(i)) / (PixelXmax(i) - PixelXmin(i))
                End If
            ElseIf spread = 1 Then
                If posxMax = 0 Then
                    j = 0
                Else
                    j = pxmax(i) * (X - PixelXmin(i)) / (PixelXmax(i) - PixelXmin(i))
                End If

            End If
        End If
        If j > posxMax Then j = posxMax
        If j < 0 Then j = 0

        k = occupant(j, i)
        If k = 0 Then
            HighlightBusy = 0
            Exit Sub
        End If

        'Unhighlight
        If LastHighlighted > 0 Then
            ' The previous label is drawn over itself with its normal brush, which replaces the
            ' highlight colour.
            For i = 1 To NumFieldsShown  'Loop thru field data output
                GraphPed.DrawString(Record(LastHighlighted, FieldShown(i)), ScreenFont, MyBrush(LastHighlighted, i), PicX(plotx(LastHighlighted)), PicY(ploty(LastHighlighted)) + ScreenFontHeight * (i - 1))
            Next i
        End If
        ' The bitmap is copied to the picture and DoEvents lets pending events through before the
        ' new highlight is drawn.
        Using sg As Graphics = Pedigree.PedPic.CreateGraphics
            sg.DrawImage(BitmapPed, 0, 0)
        End Using
        Application.DoEvents()

        'Redisplay
        For i = 1 To NumFieldsShown  'Loop thru field data output
            ' A temporary brush whose colour is computed from the label's normal brush colour; it
            ' is disposed after each line.
            hb = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(-16777217 - MyBrush(k, i).Color.ToArgb))
            GraphPed.DrawString(Record(k, FieldShown(i)), ScreenFont, hb, PicX(plotx(k)), PicY(ploty(k)) + ScreenFontHeight * (i - 1))
            hb.Dispose()
        Next i
        Using sg As Graphics = Pedigree.PedPic.CreateGraphics
            sg.DrawImage(BitmapPed, 0, 0)
        End Using
        Application.DoEvents()

        ' Remembered so that the next call can restore it.
        LastHighlighted = k
        HighlightBusy = 0
    End Sub
    ''' <summary>
    ''' Reorders individuals within each row by the first shown field, numerically for type "N" and
    ''' as text otherwise. It then rewrites posx from the new slot order and rescales in the current
    ''' spread mode.
    ''' </summary>
    Public Sub ShellSort()
        Dim i As Integer
        Dim j As Integer
        Dim j0 As Integer
        Dim irecx() As Single
        Dim jh As Integer
        Dim ti As Integer

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Numeric Sort ....
        If DataType(FieldShown(1)) = "N" Then

            ' Numeric keys are parsed once with Val, so "." sorts as 0.
            ReDim irecx(nobs)
            For i = 1 To nobs
                irecx(i) = Val(Record(i, FieldShown(1)))
            Next i

            For jh = 0 To posyMax

                ' Gap sort over slots 0 to pxmax of each row, with gaps halving from half the slot
                ' count; for pxmax 6 the gaps are 3 and 1.
                j0 = (pxmax(jh) + 1) \ 2

                Do While j0 > 0

                    Limit = pxmax(jh) - j0

                    Do
                        j = 0
                        For i = 0 To Limit
                            If irecx(occupant(i, jh)) > irecx(occupant(i + j0, jh)) Then
                                ti = occupant(i + j0, jh)
                                occupant(i + j0, jh) = occupant(i, jh)
                                occupant(i, jh) = ti
                                j = i 'J substitute for switch.
                            End If

                        Next i

                        ' The next pass ends at the last swap position, because beyond it this gap
                        ' is already ordered.
                        Limit = j - j0
                    Loop While j <> 0
                    j0 = j0 \ 2

                Loop

            Next jh

        Else

            For jh = 0 To posyMax

                j0 = (pxmax(jh) + 1) \ 2
                Do While j0 > 0

                    Limit = pxmax(jh) - j0
                    Do
                        j = 0
                        For i = 0 To Limit
                            ' Compares the raw Record strings as text.
                            If Record(occupant(i, jh), FieldShown(1)) > Record(occupant(i + j0, jh), FieldShown(1)) Then

                                ti = occupant(i + j0, jh)
                                occupant(i + j0, jh) = occupant(i, jh)
                                occupant(i, jh) = ti

                                j = i 'J substitute for switch.
                            End If
                        Next i
                        Limit = j - j0
                    Loop While j <> 0
                    j0 = j0 \ 2

                Loop
            Next jh
        End If 'data type

        ' posx now follows each occupant's new slot.
        For jh = 0 To posyMax
            For i = 0 To pxmax(jh)
                posx(occupant(i, jh)) = i
            Next i
        Next jh

        ' Keeps the current horizontal mode, which also rebuilds plotx from the new posx.
        If spread = 1 Then
            SpreadPedigree()
        Else
            Collapse()
        End If
        If AutoRefresh Then ReFreshPed()
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Sums plotx over the children and known parents of ii; SwapParents stores the result per slot
    ''' as tempshift.
    ''' </summary>
    Public Function SumProg(ByVal ii) As Single
        Dim j As Integer
        Dim tot As Single
        tot = 0
        For j = progpoint(ii) To nprog(ii) + progpoint(ii) - 1
            tot = tot + plotx(progeny(j))
        Next j
        If seqsire(ii) > 0 Then tot = tot + plotx(seqsire(ii))
        If seqdam(ii) > 0 Then tot = tot + plotx(seqdam(ii))
        SumProg = tot
    End Function
    Public Sub LoadColors()
        PedColour.ApplyGlobalColours()
    End Sub
    ''' <summary>
    ''' Draws a shallow circular arc from (x1, y1) to (x2, y2) on GraphPed. The centre lies off the
    ''' chord's midpoint by dispbw times the chord length along a perpendicular, so reversing the
    ''' endpoints puts the bulge on the other side. Identical endpoints are skipped.
    ''' </summary>
    Public Sub ArcDraw(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal Pen As System.Drawing.Pen)
        If x1 = x2 And y1 = y2 Then Exit Sub
        Dim distbw, radius, xbar, ybar, cx, cy As Single
        Dim dispbw, extent, angle As Single

        xbar = (x1 + x2) / 2.0#
        ybar = (y1 + y2) / 2.0#
        distbw = Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2)

        dispbw = 2.0#  'dispbw is proportional displacement of center from mid-point

        ' Distance from that centre to either endpoint, from a half-chord of 0.5 and an offset of
        ' dispbw, in chord lengths. With dispbw 2 the radius is about 2.06 chord lengths.
        radius = distbw * Math.Sqrt(dispbw ^ 2 + 0.25)

        ' The centre is the midpoint plus dispbw × (−dy, dx).
        cx = xbar - dispbw * (y2 - y1)
        cy = ybar + dispbw * (x2 - x1)

        'in range -Pi to Pi
        angle = Math.Atan((cy - y2) / (x2 - cx))
        ' Atan only covers −π/2 to π/2, so π is added when the centre lies right of the second
        ' point.
        If cx > x2 Then angle = angle + Math.PI

        ' The angle the chord subtends at the centre: about 0.49 radians, or 28 degrees, for
        ' dispbw 2.
        extent = 2 * Math.Atan(0.5 / dispbw)

        'make these values in range 0 to 2 Pi
        If angle < 0 Then angle = 2 * Math.PI + angle
        If extent < 0 Then extent = 2 * Math.PI + extent

        If angle > 2 * Math.PI Then angle = angle - 2 * Math.PI
        If extent > 2 * Math.PI Then extent = extent - 2 * Math.PI

        ' convert to degrees
        angle = -angle * 360 / (2 * Math.PI)
        extent = -extent * 360 / (2 * Math.PI)

        ' Angles are negated because y grows downward on screen. For endpoints (0, 0) and (10, 0),
        ' the centre is (5, 20) and the radius about 20.6. The start angle is about −76 degrees,
        ' at (10, 0), and the sweep of about −28 degrees ends at (0, 0), bowing about 0.6 pixel
        ' above the chord.
        GraphPed.DrawArc(Pen, cx - radius, cy - radius, 2.0F * radius, 2.0F * radius, angle, extent)
    End Sub
    ''' <summary>
    ''' Returns in ix and iy the midpoint of the arc that ArcDraw draws between the same points,
    ''' used to place notes. When the points coincide it returns at once and leaves ix and iy as the
    ''' caller had them.
    ''' </summary>
    Public Sub ArcMid(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByRef ix As Integer, ByRef iy As Integer)
        If x1 = x2 And y1 = y2 Then Exit Sub
        Dim distbw, radius, xbar, ybar, cx, cy As Single
        Dim dispbw, extent, angle As Single

        xbar = (x1 + x2) / 2.0#
        ybar = (y1 + y2) / 2.0#
        distbw = Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2)

        dispbw = 2.0#  'dispbw is proportional displacement of center from mid-point

        radius = distbw * Math.Sqrt(dispbw ^ 2 + 0.25)

        cx = xbar - dispbw * (y2 - y1)
        cy = ybar + dispbw * (x2 - x1)

        'in range -Pi to Pi
        angle = Math.Atan((cy - y2) / (x2 - cx))
        'Sign of cx-x2 vs cy-y2 determines which quadrant we're in.
        'If x2<cx angle needs to be in the second or third quadrant
        If cx > x2 Then angle = angle + Math.PI

        extent = 2 * Math.Atan(0.5 / dispbw)

        'make these values in range 0 to 2 Pi
        If angle < 0 Then angle = 2 * Math.PI + angle
        If extent < 0 Then extent = 2 * Math.PI + extent

        If angle > 2 * Math.PI Then angle = angle - 2 * Math.PI
        If extent > 2 * Math.PI Then extent = extent - 2 * Math.PI

        ' The midpoint is at the start angle moved back by half the extent, in radians. For (0, 0)
        ' to (10, 0) this is about (5, −0.6), rounded to (5, −1).
        ix = cx + radius * Math.Cos(-angle - 0.5 * extent)
        iy = cy + radius * Math.Sin(-angle - 0.5 * extent)

    End Sub
    ''' <summary>
    ''' Spreads each row's slots across the full width however many it has, sets the per-row pixel
    ''' ranges used for hit testing, and marks spread as 1.
    ''' </summary>
    Public Sub SpreadPedigree()
        Dim i As Integer
        'sets pixel values of pedigree circles, to expand plot out
        ' changes plotx in proportion to posx
        posxOffsetL = 0.15
        posxOffsetR = 0.3

        For i = 1 To nobs
            ' plotx = posxMax × (slot + 0.15) / (row's pxmax + 0.3). With posxMax 10, a two-slot
            ' row puts its slots at about 1.15 and 8.85, and the widest row runs from about 0.15
            ' to 9.85.
            plotx(i) = posxMax * (posx(i) + posxOffsetL) / (pxmax(posy(i)) + posxOffsetR)
            If posy(i) > 0 Then
                ' When this row and the row above each hold one slot, the lone individual moves to
                ' 0.4 or 0.6 of the width by even or odd row, so a vertical chain zigzags instead
                ' of sharing one column.
                If pxmax(posy(i)) = 0 And pxmax(posy(i) - 1) = 0 Then
                    If posy(i) = 2 * Int(posy(i) / 2) Then plotx(i) = 0.4 * posxMax Else plotx(i) = 0.6 * posxMax

                End If
            End If
        Next i

        ' The hit-test ranges use the same formula at slot 0 and at the last slot, widened to at
        ' least 0.00001 so the inverse mapping always has a nonzero divisor.
        For i = 0 To posyMax
            PixelXmin(i) = PicX(posxMax * (0.0# + posxOffsetL) / (pxmax(i) + posxOffsetR))
            PixelXmax(i) = PicX(posxMax * (pxmax(i) + posxOffsetL) / (pxmax(i) + posxOffsetR))
            If PixelXmax(i) - PixelXmin(i) < 0.00001 Then PixelXmax(i) = PixelXmin(i) + 0.00001
        Next i
        PixelYmin = PicY(0.0#)
        PixelYmax = PicY(posyMax)
        If PixelYmax - PixelYmin < 0.00001 Then PixelYmax = PixelYmin + 0.00001
        spread = 1

    End Sub
    ''' <summary>
    ''' Like SpreadPedigree, but with one scale for all rows, so slot numbers line up vertically. It
    ''' reuses posxOffsetL and posxOffsetR as SpreadPedigree last set them, and marks spread as 0.
    ''' </summary>
    Public Sub Collapse()
        'sets pixel values of pedigree circles, with a common scale for all rows
        ' changes plotx in proportion to posx
        Dim i As Integer
        For i = 1 To nobs
            plotx(i) = posxMax * (posx(i) + posxOffsetL) / (posxMax + posxOffsetR)
        Next i

        For i = 0 To posyMax
            PixelXmin(i) = PicX(posxMax * (0.0# + posxOffsetL) / (posxMax + posxOffsetR))
            PixelXmax(i) = PicX(posxMax * (posxMax + posxOffsetL) / (posxMax + posxOffsetR))
            If PixelXmax(i) - PixelXmin(i) < 0.00001 Then PixelXmax(i) = PixelXmin(i) + 0.00001
        Next i
        PixelYmin = PicY(0.0#)
        PixelYmax = PicY(posyMax)
        If PixelYmax - PixelYmin < 0.00001 Then PixelYmax = PixelYmin + 0.00001
        spread = 0
    End Sub
    ''' <summary>
    ''' Returns a when a &gt;= b, else b; the untyped parameters and result are Object.
    ''' </summary>
    Public Function bigger(ByVal a, ByVal b)
        If a >= b Then bigger = a Else bigger = b
    End Function
    ''' <summary>
    ''' Builds the label brushes. Each shown line gets a base colour: the picture's foreground for
    ''' all lines, or a cycle of six colours by line number. Numeric fields then get, per
    ''' individual, a blend from the background colour at the field's minimum to the base colour at
    ''' its maximum.
    ''' </summary>
    Public Sub FindShade()
        Dim nr, ng, nb, pr, pg, pb As Integer
        Dim deltar, deltag, deltab As Integer
        Dim v As Single
        Dim gg As Integer 'gap between the off colours, make between 0 and 255
        Dim i, j As Integer
        gg = 128
        myBrushW.Color = Pedigree.PedPic.ForeColor
        For j = 1 To NumFields
            ' Fields not shown keep a grey key colour.
            FieldColor(j) = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(80, 80, 80))
        Next j

        pr = Pedigree.PedPic.BackColor.R
        pg = Pedigree.PedPic.BackColor.G
        pb = Pedigree.PedPic.BackColor.B
        For j = 1 To NumFieldsShown
            If PedColour.cbSameText.Checked = True Then
                nr = Pedigree.PedPic.ForeColor.R
                ng = Pedigree.PedPic.ForeColor.G
                nb = Pedigree.PedPic.ForeColor.B
            Else
                Select Case j Mod 6
                    Case 1
                        nr = Pedigree.PedPic.ForeColor.R
                        ng = Pedigree.PedPic.ForeColor.G
                        nb = Pedigree.PedPic.ForeColor.B
                    Case 4
                        nr = 255 : ng = gg : nb = gg
                    Case 5
                        nr = gg : ng = 255 : nb = gg
                    Case 2
                        nr = 255 : ng = 255 : nb = gg
                    Case 0
                        nr = 255 : ng = gg : nb = 255
                    Case 3

                        nr = gg : ng = 255 : nb = 255
                End Select
            End If
            FieldColor(FieldShown(j)) = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(nr, ng, nb))
            ' Type "A" fields, or colorshade -1, give a flat colour.
            If colorshade = -1 Or DataType(FieldShown(j)) = "A" Then
                For i = 1 To nobs
                    MyBrush(i, j) = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(nr, ng, nb))
                Next i
            Else
                For i = 1 To nobs
                    ' v is the value's position within the field range, clamped to 0 to 1. A "."
                    ' gives Val 0, so it is shaded like the value 0.
                    v = (Val(Record(i, FieldShown(j))) - minrec(FieldShown(j))) / rangerec(FieldShown(j))
                    If v < 0 Then v = 0
                    If v > 1 Then v = 1
                    ' Linear blend rounded on assignment to Integer. With a black background, base
                    ' colour (255, 128, 128) and v 0.5, red is 127.5, which rounds to even 128,
                    ' giving (128, 64, 64).
                    deltar = v * nr + (1 - v) * pr
                    deltag = v * ng + (1 - v) * pg
                    deltab = v * nb + (1 - v) * pb
                    MyBrush(i, j) = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(deltar, deltag, deltab))
                Next i
            End If
        Next j
    End Sub

    ''' <summary>
    ''' Computes bond offsets from the font size and the number of label lines. With size 10 and one
    ''' shown line, offx is Math.Round(7.5) = 8, since halves round to even, offy is 2 × 10.5 = 21,
    ''' and offyup is 0.
    ''' </summary>
    Public Sub offxy(ByRef offx As Integer, ByRef offy As Integer, ByRef offyup As Integer)
        'placed so a local declaration could occur (ie offyup)
        offx = Math.Round(0.75 * ScreenFont.Size)
        offy = Math.Round((1 + NumFieldsShown) * (8 + ScreenFont.Size / 4))
        offyup = 0
    End Sub
    ''' <summary>
    ''' Stores the mapping from world coordinates to pixels, with BL the bottom-left and TR the
    ''' top-right world corner. It then recomputes the per-row hit-test pixel ranges for the current
    ''' spread mode.
    ''' </summary>
    Public Sub PicScale(ByVal BL_X As Single, ByVal BL_Y As Single, ByVal TR_X As Single, ByVal TR_Y As Single)
        Dim i As Integer

        Xtop = TR_X
        Xbot = BL_X
        Xdiff = TR_X - BL_X
        ' The floors keep the world widths away from zero for PicX and PicY.
        If Xdiff < 0.000005 Then Xdiff = 0.000005
        Ytop = TR_Y
        Ydiff = TR_Y - BL_Y
        If Math.Abs(Ydiff) < 0.0000001 Then
            If Ydiff > 0.0# Then
                Ydiff = 0.0000001
            Else
                Ydiff = 0.0000001
            End If
        End If
        ' When posxMax is 0, both ends of every row sit at the pixel of world x 0.
        If spread = 1 Then
            'circles stay circular
            For i = 0 To posyMax
                If posxMax = 0 Then
                    PixelXmin(i) = PicX(0.0#)
                    PixelXmax(i) = PicX(0.0#)
                Else
                    PixelXmin(i) = PicX(posxMax * (0.0# + posxOffsetL) / (pxmax(i) + posxOffsetR))
                    PixelXmax(i) = PicX(posxMax * (pxmax(i) + posxOffsetL) / (pxmax(i) + posxOffsetR))
                End If
            Next i
        Else
            'circles are compressed
            For i = 0 To posyMax
                If posxMax = 0 Then
                    PixelXmin(i) = PicX(0.0#)
                    PixelXmax(i) = PicX(0.0#)
                Else
                    PixelXmin(i) = PicX(posxMax * (0.0# + posxOffsetL) / (posxMax + posxOffsetR))
                    PixelXmax(i) = PicX(posxMax * (posxMax + posxOffsetL) / (posxMax + posxOffsetR))
                End If
            Next i
        End If
        PixelYmin = PicY(0.0#)
        PixelYmax = PicY(posyMax)
    End Sub
    ''' <summary>
    ''' Maps world x to pixel x. For example, PicW 800, Xbot −1 and Xdiff 12 map world 5 to 800 × 6
    ''' / 12 = 400.
    ''' </summary>
    Public Function PicX(ByVal Xin As Single) As Integer
        PicX = PicW * (Xin - Xbot) / Xdiff
    End Function
    ''' <summary>
    ''' Maps world y to pixel y, measured from Ytop. With posyMax 4 and margins of 0.1 from
    ''' Normalscale, Ytop is −0.4 and Ydiff −4.8, so with PicH 480 row 0 maps to 40 and row 4 to
    ''' 440.
    ''' </summary>
    Public Function PicY(ByVal Yin As Single) As Integer
        PicY = PicH * (Ytop - Yin) / Ydiff
    End Function
    ''' <summary>
    ''' Sizes the thumbnail at one sixteenth of the picture, or 123 pixels wide when that would be
    ''' narrower, and places it at the main window's lower-right corner. For example, PicW 1600
    ''' gives 100, so the width becomes 123 and the scale 1600 / 123 rounds to 13.
    ''' </summary>
    Public Sub ZoomThumbSetup()
        ZoomThumbScale = 16   ' Initial value in most cases
        If (PicW / ZoomThumbScale) < 123 Then
            ZoomThumb.Width = 123
            ZoomThumb.Height = (123 * PicH) / PicW
            ZoomThumbScale = PicW / 123
        Else
            ZoomThumb.Width = PicW / ZoomThumbScale
            ZoomThumb.Height = PicH / ZoomThumbScale
        End If
        ZoomThumb.StartPosition = FormStartPosition.Manual
        ' Placed 4 pixels in from the right and bottom edges of the Pedigree window.
        ZoomThumb.Left = Pedigree.Right - ZoomThumb.Width - 4
        ZoomThumb.Top = Pedigree.Bottom - ZoomThumb.Height - 4
        GraphPedCopy.Clear(Color.White)
        GraphPedCopy.DrawImage(BitmapPed, 0, 0)
        If Zooming > 0 Then ZoomThumbCreate()
    End Sub
    ''' <summary>
    ''' Shrinks BitmapPedCopy to the thumbnail size and frames the zoomed area x1t to y2t with a
    ''' white rectangle between two black ones.
    ''' </summary>
    Public Sub ZoomThumbCreate()
        Dim x1thumb, x2thumb, y1thumb, y2thumb As Integer
        Dim multiplier As Single
        ThumbTrimX = 0
        ThumbTrimY = 0
        ZoomThumb.Hide()
        BitmapThumb = BitmapPedCopy.GetThumbnailImage(ZoomThumb.Width, ZoomThumb.Height, Nothing, IntPtr.Zero)

        GraphicsThumb = Graphics.FromImage(BitmapThumb)
        ' With both trims at 0 the multipliers are 1, so the thumbnail coordinates pass through
        ' unchanged.
        multiplier = (ZoomThumb.Width + ThumbTrimX) / ZoomThumb.Width
        x1thumb = x1t * multiplier
        x2thumb = x2t * multiplier
        multiplier = (ZoomThumb.Height + ThumbTrimY) / ZoomThumb.Height
        y1thumb = y1t * multiplier
        y2thumb = y2t * multiplier
        GraphicsThumb.DrawRectangle(myPenBlack, x1thumb - 1, y1thumb - 1, x2thumb - x1thumb + 2, y2thumb - y1thumb + 2)
        GraphicsThumb.DrawRectangle(myPenBlack, x1thumb + 1, y1thumb + 1, x2thumb - x1thumb - 2, y2thumb - y1thumb - 2)
        GraphicsThumb.DrawRectangle(myPenW, x1thumb, y1thumb, x2thumb - x1thumb, y2thumb - y1thumb)
        ZoomThumb.Show()
    End Sub
    ''' <summary>
    ''' Formats X right-justified in n characters, rounded to as many places as fit. A value too
    ''' large gives "Big", a negative value too small gives "Small", and any error gives "?".
    ''' </summary>
    Public Function strN(ByRef n As Short, ByRef X As Double) As String


        On Error GoTo 999

        'Purpose : Output a string of length n numerical characters contained in x
        'Method : Strip off numerical part of X, add n spaces, and left truncate
        '         to length n.
        'Inputs : n= width in numeric characters of numbers to be printed
        '         X=number to be printed.
        'Outputs: strn=right justified string containing numbers.
        Dim Temp2, temp3 As Long
        Dim TempN As String
        Dim i As Integer

        ' A negative number keeps one position for the minus sign.
        If (X < 0.0#) Then
            i = n - 1
        Else
            i = n
        End If

        If (X = 0.0#) Then
            Temp2 = 0
        Else
            ' Temp2 is the decimal exponent, Int(log10 |X|): 0 for X = 0, and -1 for any |X| below
            ' 1.
            Temp2 = Int(Math.Log(Math.Abs(X)) / Math.Log(10.0#))
        End If
        If Temp2 < 0 Then Temp2 = -1

        ' For X with i − 1 integer digits the exponent drops by one, so temp3 stays a whole power
        ' of ten, at least 1.
        If Temp2 > (i - 2) Then Temp2 -= 1

        ' temp3 is 10 raised to the number of decimals kept, and X is rounded to that many places.
        temp3 = 10 ^ (i - 2 - Temp2)
        ' For example, with n 8 and X 3.14159: i is 8, Temp2 0 and temp3 1000000. The rounded
        ' value prints as "3.14159", padded to 8 characters, and the next line right-aligns it to
        ' " 3.14159".
        TempN = Mid(LTrim(Str(CSng(Int(0.5 + temp3 * X) / temp3)) & Space(n)), 1, n)
        strN = Mid(Space(n) & RTrim(TempN), Len(RTrim(TempN)) + 1, n)
        ' The range checks override the formatted text; with n 8, any X above 99999999 gives "Big"
        ' padded to 8.
        If X > (10 ^ i - 1.0#) Then strN = Mid("Big" & Space(n), 1, n)
        If X < (1.0# - 10 ^ i) Then
            strN = Mid("Small" & Space(n), 1, n)
            Exit Function
        End If
        Exit Function
999:

        ' Any error in the formatting lands here.
        strN = Mid("?" & Space(n), 1, n)
    End Function

    ''' <summary>
    ''' Fills the statistics list. For the full pedigree it shows counts of records, parents and
    ''' largest families, plus means and ranges of numeric fields from field 4 on. For any pedigree
    ''' it then shows each field's mean per row.
    ''' </summary>
    Public Sub Statistics()
        Dim nrecstr As String
        Dim i, j, N As Integer
        Dim M1, MD, bisexprog As Integer
        Dim MIDS, meanDD As Single
        If nobs < 1 Then
            Beep()
            Exit Sub
        End If
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim largestprogenyS, largestprogenyD As Integer
        largestprogenyS = 0
        largestprogenyD = 0
        bisexprog = 0
        ' Largest family sizes are taken separately for sex codes 1, 2 and 3 from FillProgeny.
        For i = 1 To nobs
            If sex(i) = 1 And nprog(i) > largestprogenyS Then largestprogenyS = nprog(i)
            If sex(i) = 2 And nprog(i) > largestprogenyD Then largestprogenyD = nprog(i)
            If sex(i) = 3 And nprog(i) > bisexprog Then bisexprog = nprog(i)
        Next i
        ' Columns are padded or cut to N characters with Mid(text & Space(N), 1, N); for example,
        ' "Inbreeding" becomes "Inbreeding" followed by five spaces.
        N = 15
        PedStats.Text = "Pedigree Viewer:  Statistics ..."
        PedStats.lbStats.Items.Clear()
        PedStats.lbStats.Items.Add("Filename:  " & OpenedFile)
        PedStats.lbStats.Items.Add("")
        If PedShown = "part" Then
            PedStats.lbStats.Items.Add("Number in part-pedigree" & vbTab & vbTab & Str(nobs))
        Else
            PedStats.lbStats.Items.Add("Number of records in file " & vbTab & vbTab & Str(nobs - newsires - newdams))
            HoldStr = "Number of unlisted fathers" & vbTab & vbTab & Str(newsires)
            If nBiSexuals > 0 Then
                HoldStr = HoldStr & vbTab & "(includes unlisted bisexuals)"
            End If
            PedStats.lbStats.Items.Add(HoldStr)
            HoldStr = "Number of unlisted mothers" & vbTab & vbTab & Str(newdams)
            If nBiSexuals > 0 Then
                HoldStr = HoldStr & vbTab & "(excludes bisexuals)"
            End If
            PedStats.lbStats.Items.Add(HoldStr)
            HoldStr = "Total number of fathers   " & vbTab & vbTab & Str(nsires)
            If nBiSexuals > 0 Then
                HoldStr = HoldStr & vbTab & "(includes bisexuals)"
            End If
            PedStats.lbStats.Items.Add(HoldStr)

            HoldStr = "Total number of mothers   " & vbTab & vbTab & Str(ndams)
            If nBiSexuals > 0 Then
                HoldStr = HoldStr & vbTab & "(includes bisexuals)"
            End If
            PedStats.lbStats.Items.Add(HoldStr)

            If nBiSexuals > 0 Then PedStats.lbStats.Items.Add("Total number of bisexuals  " & vbTab & vbTab & Str(nBiSexuals))
            PedStats.lbStats.Items.Add("Maximum paternal family size" & vbTab & vbTab & Str(largestprogenyS))
            PedStats.lbStats.Items.Add("Maximum maternal family size" & vbTab & vbTab & Str(largestprogenyD))
            If nBiSexuals > 0 Then PedStats.lbStats.Items.Add("Maximum bisexual family size" & vbTab & vbTab & Str(bisexprog))

            PedStats.lbStats.Items.Add("Total number of individuals " & vbTab & vbTab & Str(nobs))
            For i = 1 To 2
                PedStats.lbStats.Items.Add("")
            Next i

            PedStats.lbStats.Items.Add(Mid("FIELD" & Space(N), 1, N) & Mid("# Records" & Space(N), 1, N) & " " & Mid("Mean" & Space(N), 1, N) & Mid("Min" & Space(N), 1, N) & Mid("Max" & Space(N), 1, N))
            ' Covers field 4 onward, type "N" only. "." entries are left out of both the count and
            ' the mean, and the minimum and maximum come from minrec and maxrec.
            For j = 4 To NumFields
                If DataType(j) = "N" Then
                    MD = 0
                    meanDD = 0
                    For i = 1 To nobs
                        If Not Record(i, j) = "." Then
                            MD = MD + 1
                            meanDD = meanDD + Val(Record(i, j))
                        End If
                    Next i
                    If MD > 0 Then
                        HoldStr = Str(meanDD / MD)
                        nrecstr = Str(MD)
                    Else
                        HoldStr = "."
                        nrecstr = Str(MD)
                    End If
                    PedStats.lbStats.Items.Add(Mid(FieldName(j) & Space(N), 1, N) & Mid(nrecstr & Space(N), 1, N) & Mid(HoldStr & Space(N), 1, N) & Mid(Str(minrec(j)) & Space(N), 1, N) & Mid(Str(maxrec(j)) & Space(N), 1, N))
                End If
            Next j

        End If '(partpedigree)
        For i = 1 To 2
            PedStats.lbStats.Items.Add("")
        Next i
        PedStats.lbStats.Items.Add("Means by tier:")
        HoldStr = Mid("TIER" & Space(8), 1, 8) & Mid("INDIVIDUALS" & Space(N), 1, N) & "   "
        ' Per-row means cover every field from 4 on, parsed with Val whatever the field's type.
        For j = 4 To NumFields
            HoldStr = HoldStr & Mid(FieldName(j) & Space(N), 1, N)
        Next j
        PedStats.lbStats.Items.Add(HoldStr)
        ' Rows are numbered from 1. The count shown is the row's slot count, pxmax + 1, which
        ' includes slots left empty by hidden individuals.
        For i = 0 To posyMax
            HoldStr = Mid(Str(i + 1) & Space(10), 1, 10) & Mid(Str(pxmax(i) + 1) & Space(N), 1, N)
            For j = 4 To NumFields
                MD = 0
                MIDS = 0
                For M1 = 0 To pxmax(i)
                    If Not Record(occupant(M1, i), j) = "." Then
                        MD = MD + 1
                        MIDS = MIDS + Val(Record(occupant(M1, i), j))
                    End If
                Next M1
                If MD > 0 Then
                    HoldStr = HoldStr & Mid(Str(MIDS / MD) & Space(N), 1, N)
                Else
                    HoldStr = HoldStr & Mid("   " & "." & Space(N), 1, N)
                End If
            Next j
            PedStats.lbStats.Items.Add(HoldStr)
        Next i

        PedStats.Show()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes blup.tmp, calls blupramf, and optionally opens blup.out in Notepad. When AddResults
    ''' is checked it reads the results back: every individual's inbreeding value goes into InbField
    ''' and, unless inbonly is set, into a new numeric field named "EBV_" plus the trait's field
    ''' name.
    ''' </summary>
    Public Sub FileBLUPdump()
        Dim i, j, nfix, ncova, itrt, irec, ipt, nforw, readid As Integer
        Dim MissTrait, Herit, VRrat As Single
        Dim traitval() As Single
        Dim jtyp As Integer

        ReDim traitval(nobs)
        Cursor.Current = Cursors.WaitCursor

        ' VRrat is (1 − h) / h for the heritability h entered; h 0.25 gives 3.
        Herit = Val(PedBLUP.TextHeritability.Text)
        MissTrait = -999999
        nfix = 0
        ' Control index i refers to field i + 3; fixed effects and covariables are counted only
        ' when inbonly is 0.
        For i = 1 To NumFields - 3
            If inbonly = 0 And FixedArray.IsChecked(i) Then nfix = nfix + 1
        Next i
        ncova = 0
        For i = 1 To NumFields - 3
            If inbonly = 0 And CovarArray.IsChecked(i) Then ncova = ncova + 1
        Next i
        VRrat = (1 - Herit) / Herit

        If inbonly = 0 Then

            ' itrt counts checked traits and irec ends at the field of the last one; only exactly
            ' one checked trait is accepted.
            itrt = 0
            For i = 1 To NumFields - 3
                If TraitArray.IsChecked(i) = True Then
                    itrt = itrt + 1
                    irec = i + 3
                End If
            Next i

            If itrt = 0 Then
                MsgBox("No trait selected")
                Exit Sub
            End If
            If itrt > 1 Then
                MsgBox("Could not get here?! >1 trait selected")
                Exit Sub
            End If

            'Store data in FORTRAN readable form
            If DataType(irec) = "A" Then
                MsgBox("There are non-numeric entries for trait " & FieldName(irec) & ".  Please fix and re-run")
                Exit Sub
            End If
            ' Missing trait values are written as MissTrait; other values are converted implicitly
            ' from the Record text to Single.
            For i = 1 To nobs
                If Record(i, irec) = "." Then
                    traitval(i) = MissTrait
                Else
                    traitval(i) = Record(i, irec)
                End If

            Next i
        Else
            For i = 1 To nobs
                traitval(i) = 0
            Next i
        End If

        'PREPARE INPUT FILE FOR BLUP PROGRAMME
        FileOpen(7, MyPath & "blup.tmp", OpenMode.Output)
        ' File layout: a counts line; fixed-effect names, each followed by 1, or "Nofixedeffects";
        ' covariable names, each followed by 1, or "Nocovariables"; the variance ratio and missing
        ' code; then one line per individual.
        PrintLine(7, nobs, nfix, ncova)

        nforw = 0
        For i = 1 To NumFields - 3
            If inbonly = 0 And FixedArray.IsChecked(i) Then
                Print(7, FieldName(i + 3), 1)
                nforw = 1
            End If
        Next i
        If nforw = 1 Then PrintLine(7) Else PrintLine(7, "Nofixedeffects", 0)

        jtyp = 0
        For i = 1 To NumFields - 3
            If inbonly = 0 And CovarArray.IsChecked(i) Then
                Print(7, FieldName(i + 3), 1)
                jtyp = 1
            End If
        Next i

        If jtyp = 1 Then PrintLine(7) Else PrintLine(7, "Nocovariables", 0)


        PrintLine(7, VRrat, MissTrait) 'scaled variance ratio, missing value code
        For i = 1 To nobs
            ' Each line holds the individual, sire and dam as indices with 0 for unknown, then the
            ' fixed-effect texts, the covariable values, and finally the trait.
            Print(7, i, seqsire(i), seqdam(i)) 'id,male,female
            For j = 1 To NumFields - 3

                ipt = j + 3
                If inbonly = 0 And FixedArray.IsChecked(j) = True Then
                    Print(7, " ", Record(i, ipt))
                End If
            Next j
            For j = 1 To NumFields - 3
                ipt = j + 3
                If inbonly = 0 And CovarArray.IsChecked(j) = True Then
                    If DataType(ipt) = "A" Then
                        Cursor.Current = Cursors.Default
                        FileClose(7)
                        MsgBox("There are non-numeric entries for covariable " & FieldName(ipt) & ".  Please fix and re-run")
                        Exit Sub
                    End If
                    ' A missing covariable is written as 0 and marks the trait missing for that
                    ' individual, because traitval is written after the covariables.
                    If Record(i, ipt) = "." Then
                        traitval(i) = MissTrait
                        Print(7, 0)
                    Else
                        Print(7, " ", Val(Record(i, ipt)))
                    End If
                End If
            Next j
            ' With inbonly set, every line ends in the same constant instead of a trait value.
            If inbonly = 0 Then
                PrintLine(7, " " & Str(traitval(i)))
            Else
                PrintLine(7, " -0.12345")
            End If
        Next i
        FileClose(7)  'end of preparation of input file

        My.Computer.FileSystem.CurrentDirectory = System.Windows.Forms.Application.StartupPath 'Much easier to find Fortran dll

        blupramf() 'FORTRAN Subroutine BLUPRAMF
        Application.DoEvents()
        Dim BLUPoutput As Process
        If PedBLUP.ViewOutput.Checked = True And inbonly = 0 Then
            BLUPoutput = New Process
            BLUPoutput.StartInfo.CreateNoWindow = False
            BLUPoutput.StartInfo.UseShellExecute = False
            BLUPoutput.StartInfo.FileName = "notepad.exe"
            BLUPoutput.StartInfo.Arguments = """" & MyPath & "blup.out"""
            BLUPoutput.Start()
            ' Blocks until Notepad closes, so results are read only after the output has been
            ' viewed.
            BLUPoutput.WaitForExit()
        End If
        'end of BLUP operations
        If PedBLUP.AddResults.Checked = True Then
            ' EBV and INBcoef are sized fresh before blup.out is read.
            ReDim EBV(nobs)
            ReDim INBcoef(nobs)
            Application.DoEvents()
            FileOpen(7, MyPath & "blup.out", OpenMode.Input)
            HoldStr = LineInput(7)
            ' A first line beginning "The program", after leading spaces, ends the import without
            ' changes.
            If Mid(LTrim(HoldStr), 1, 11) = "The program" Then
                Cursor.Current = Cursors.Default
                FileClose(7)
                Exit Sub
            End If
10:         HoldStr = LineInput(7)
            ' Skips lines until one starts with "BLUP"; the per-individual rows are read after it.
            If Not Mid(LTrim(HoldStr), 1, 4) = "BLUP" Then GoTo 10

            ' ReDim Preserve can grow only the last dimension, which for Record and MyBrush is the
            ' field dimension, so a column is added without moving existing data.
            If inbonly = 0 Then
                MyFieldChooser.UnloadBoxes()
                NumFields = NumFields + 1
                ReDim Preserve FieldName(NumFields)
                ReDim Preserve Record(nobs, NumFields)
                ReDim Preserve minrec(NumFields)
                ReDim Preserve maxrec(NumFields)
                ReDim Preserve rangerec(NumFields)
                ReDim Preserve FieldShown(NumFields)
                ReDim Preserve FieldColor(NumFields)
                ReDim Preserve MyBrush(nobs, NumFields)
                ReDim Preserve DataType(NumFields)
                FieldName(NumFields) = "EBV_" & FieldName(irec)
                DataType(NumFields) = "N"
            End If
            ' Each row is read as an index that must equal i, two numbers, and one further item; a
            ' mismatch stops the import with a message.
            For i = 1 To nobs
                Input(7, readid)
                If Not i = readid Then
                    Beep()
                    MsgBox("Output file EBVs not in sequence at id " & Str(i), MsgBoxStyle.Exclamation, Prod_name & " Viewer")
                    Cursor.Current = Cursors.Default
                    FileClose(7)
                    Exit Sub
                End If

                Input(7, EBV(i))
                Input(7, INBcoef(i))
                Input(7, HoldStr)  'should be full-stop
                ' The inbreeding value is stored as text, like every Record entry.
                Record(i, InbField) = Str(INBcoef(i))
                If inbonly = 0 Then Record(i, NumFields) = Str(EBV(i))
            Next i
            FileClose(7)
            ' Ranges are recomputed from field max(NumFields − 1, 4) to NumFields with the same
            ' sentinels as ProcessPedFile; with NumFields 9 that is fields 8 and 9.
            nforw = bigger(NumFields - 1, 4) 'needs estimates upto at least last-1 traits
            For i = nforw To NumFields
                minrec(i) = 100000000.0#
                maxrec(i) = -1.0E+08
                For j = 1 To nobs
                    If Not Record(j, i) = "." Then
                        If Val(Record(j, i)) < minrec(i) Then
                            minrec(i) = Val(Record(j, i))
                        End If
                        If Val(Record(j, i)) > maxrec(i) Then
                            maxrec(i) = Val(Record(j, i))
                        End If
                    End If
                Next j
                rangerec(i) = maxrec(i) - minrec(i)
                If rangerec(i) = 0 Then rangerec(i) = 1
                If minrec(i) = 100000000.0# And maxrec(i) = -1.0E+08 Then
                    minrec(i) = 0
                    maxrec(i) = 0
                    rangerec(i) = 1
                End If
            Next i
            ' With a new field, the brushes and key are rebuilt. For inbreeding only, the
            ' inbreeding field is ticked in the field chooser, whose item index is the field
            ' number minus 1, and the view is refreshed.
            If inbonly = 0 Then
                Call FindShade()
                MyFieldKey.FillKey()
                MyFieldChooser.FillBox()
            Else
                MyFieldChooser.FillBox()
                MyFieldChooser.clbFields.SetItemChecked(InbField - 1, True)
                MyFieldChooser.EffectChange()
                RefreshPedZoom(1)
                If Zooming = 0 And AutoRefresh = False Then
                    MsgBox("Inbreeding coefficients calculated but not displayed")
                End If
            End If
        End If
        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' While zooming, the unzoomed scale is restored, the view redrawn, and the thumbnail and zoom
    ''' rebuilt whatever the mode.
    ''' </summary>
    Public Sub RefreshPedZoom(ByVal mode As Integer)
        'mode=0 always refresh
        'mode=1 if auto refresh
        If Zooming > 0 Then
            Call Normalscale()  'In place of Relocate()
            ReFreshPed()
            Call ZoomThumbSetup()
            ZoomThumb.ShiftZoom()
        Else
            If mode = 0 Or AutoRefresh = True Then ReFreshPed()
        End If
    End Sub

    ''' <summary>
    ''' Toggles zoom mode. Turning it on sets a cross cursor and a red button and builds the
    ''' thumbnail; turning it off restores the button and cursor.
    ''' </summary>
    Public Sub ZoomIn()
        If Zooming = 0 Then
            Zooming = 1
            Pedigree.PedPic.Cursor = Cursors.Cross
            Pedigree.ToolStripButZoom.BackColor = Color.Red
            Pedigree.ToolStripButZoom.Text = "Stop Zooming"
            ZoomThumbSetup()
        Else
            Zooming = 0
            Pedigree.PedPic.Cursor = Cursors.Default
            Pedigree.ToolStripButZoom.BackColor = Pedigree.ToolStripButZoomOut.BackColor
            Pedigree.ToolStripButZoom.Text = "Zoom In"
        End If
    End Sub
    ''' <summary>
    ''' Leaves zoom mode: ZoomLevel returns to 1, the thumbnail rectangle is cleared, and the
    ''' thumbnail is hidden.
    ''' </summary>
    Public Sub ZoomOut(ByVal mode As Integer)
        'mode=1 with Normalscale()
        'mode=0 without as Normalscale has already been called by Relocate
        Pedigree.ToolStripButZoom.BackColor = Pedigree.ToolStripButZoomOut.BackColor
        If mode = 1 Then
            Call Normalscale()  'mode=1 in place of Relocate()
            ReFreshPed()
        End If
        Pedigree.PedPic.Cursor = Cursors.Default
        Zooming = 0 'Set to 0 if not zooming, =1 if zooming
        Pedigree.ToolStripButZoom.Text = "Zoom In"
        ZoomLevel = 1.0#
        x1t = 0 : x2t = 0 : y1t = 0 : y2t = 0
        ZoomThumb.Hide()
        Pedigree.Focus()
    End Sub
    ''' <summary>
    ''' Marks individuals for pruning by the options ticked on the PedPrune form, applies the rescue
    ''' options, and shows the counts and output name for SavePruned. The options apply in order:
    ''' generations back, isolated, uninformative, then the two rescues.
    ''' </summary>
    Public Sub PrunePed()

        Dim i, j, nprune As Integer
        Dim nfinalprune As Integer
        Dim OldFileName, temp1 As String
        Dim candstat, ngens, gen As Integer
        Dim changedtopruned As Integer
        ReDim Pruned(nobs)

        ' Generations back: everyone starts pruned, candidates are kept, then for ngens passes the
        ' parents of kept individuals are kept.
        If PedPrune.cbGensBack.Checked Then
            candstat = -1
            For i = 1 To NumFields
                ' The candidate field is found by trimmed, case-insensitive name, and the last
                ' match wins.
                If LCase(Trim(FieldName(i))) = "cand" Or LCase(Trim(FieldName(i))) = "candidate" Or LCase(Trim(FieldName(i))) = "candstat" Then
                    candstat = i
                End If
            Next i
            If candstat < 0 Then
                MsgBox("You need a 'candidate field' to 'Prune older ancestors'.  Aborting operation")
                Exit Sub
            End If

            For i = 0 To nobs
                Pruned(i) = 1
            Next i
            ngens = Val(PedPrune.tbNgensBack.Text)
            For i = 1 To nobs
                ' A candidate is any individual whose candidate field is neither "0" nor ".".
                If Not Record(i, candstat) = "0" And Not Record(i, candstat) = "." Then Pruned(i) = 0
            Next i

            ' Each pass keeps at least one more generation of ancestors; a pass reaches further
            ' when a parent has a higher index than its child. Unknown parents set Pruned(0),
            ' which is not an individual.
            For gen = 1 To ngens
                For i = 1 To nobs
                    If Pruned(i) = 0 Then
                        Pruned(seqsire(i)) = 0
                        Pruned(seqdam(i)) = 0
                    End If
                Next i
            Next gen

        Else
            For i = 0 To nobs
                Pruned(i) = 0
            Next i
        End If

        ' Isolated individuals have no known parent and no children.
        If PedPrune.cbIsolated.Checked Then
            For i = 1 To nobs
                If seqsire(i) = 0 And seqdam(i) = 0 And nprog(i) = 0 Then Pruned(i) = 1
            Next i
        End If

        ' Repeats until nothing changes: a kept individual with no kept parent and fewer than two
        ' children is pruned, which can leave its child without a kept parent in the next pass.
        ' nprog counts all children, pruned or not.
        If PedPrune.cbUnInform.Checked Then
            changedtopruned = 1
            Do While (changedtopruned = 1)
                changedtopruned = 0
                For i = 1 To nobs
                    If Pruned(i) = 0 Then
                        If (seqsire(i) = 0 Or Pruned(seqsire(i)) = 1) And (seqdam(i) = 0 Or Pruned(seqdam(i)) = 1) And nprog(i) < 2 Then
                            Pruned(i) = 1
                            changedtopruned = 1
                        End If
                    End If
                Next i
            Loop
        End If

        ' nprune counts the individuals marked before any rescue.
        nprune = 0
        For i = 1 To nobs
            If Pruned(i) = 1 Then nprune = nprune + 1
        Next i

        If nprune = 0 Then
            MsgBox("No individuals were pruned")
            PedPrune.Hide()
            Exit Sub
        End If

        ' Rescue 1 keeps a pruned individual that has any non-missing value in a shown field after
        ' field 3.
        If PedPrune.cbRescue1.Checked Then
            For i = 1 To nobs
                If Pruned(i) = 1 Then
                    For j = 1 To NumFieldsShown
                        If FieldShown(j) > 3 Then
                            If Not Record(i, FieldShown(j)) = "." Then
                                Pruned(i) = 0
                            End If
                        End If
                    Next j
                End If
            Next i
        End If

        ' Rescue 2 keeps both parents of each kept individual, in a single pass.
        If PedPrune.cbRescue2.Checked Then
            For i = 1 To nobs
                If Pruned(i) = 0 Then
                    Pruned(seqsire(i)) = 0
                    Pruned(seqdam(i)) = 0
                End If
            Next i
        End If

        nfinalprune = 0
        ' From here on, nfinalprune counts individuals still marked for pruning after the rescues.
        For i = 1 To nobs
            If Pruned(i) = 1 Then nfinalprune = nfinalprune + 1
        Next i
        If nfinalprune = 0 Then
            MsgBox(Str(nprune) & " individuals were pruned, but all were rescued")
            PedPrune.Hide()
            Exit Sub
        End If

        If PedPrune.cbRescue1.Checked Or PedPrune.cbRescue2.Checked Then
            HoldStr = ""
            HoldStr = HoldStr & "Number originally pruned:" & vbCrLf
            HoldStr = HoldStr & "Number rescued:" & vbCrLf
            HoldStr = HoldStr & "Number finally pruned:" & vbCrLf
            temp1 = ""
            temp1 = temp1 & nprune & vbCrLf
            temp1 = temp1 & (nprune - nfinalprune) & vbCrLf
            temp1 = temp1 & nfinalprune & vbCrLf
        Else
            ' Without rescues, the counts before and after are the same.
            nfinalprune = nprune
            HoldStr = "Number pruned:" & vbCrLf
            temp1 = nfinalprune & vbCrLf
        End If
        HoldStr = HoldStr & "Number in new pedigree:" & vbCrLf
        temp1 = temp1 & (nobs - nfinalprune) & vbCrLf & vbCrLf

        PedPrune.lbLabels.Text = HoldStr

        PedPrune.lbResult.Text = temp1

        ' The last four characters of OpenedFile are taken as the extension, so "herd.txt" gives
        ' "herd_Pruned.txt".
        OldFileName = Mid(OpenedFile, 1, Len(OpenedFile) - 4)
        PrunedFile = Mid(OpenedFile, Len(OpenedFile) - 3, 4)
        PrunedFile = OldFileName & "_Pruned" & PrunedFile
        PedPrune.lbFile.Text = PrunedFile
        ' The form height scales with the auto-scale width when that is above 7; width 9 gives
        ' 960.
        If PedPrune.CurrentAutoScaleDimensions.Width > 7 Then
            PedPrune.Height = 640 * PedPrune.CurrentAutoScaleDimensions.Width / 6
        Else
            PedPrune.Height = 640
        End If

    End Sub

    ''' <summary>
    ''' Writes the kept individuals to PrunedFile as tab-separated text under a header of all field
    ''' names, with a pruned parent written as "0". Mode 1 then opens the new file as the current
    ''' pedigree.
    ''' </summary>
    Public Sub SavePruned(ByVal Mode As Integer)
        Dim i, j As Integer
        FileOpen(1, PrunedFile, OpenMode.Output, OpenAccess.Write)

        HoldStr = ""
        ' The header names every field, while each data row writes the identifier and both parent
        ' identifiers in place of fields 1 to 3.
        For i = 1 To NumFields - 1
            HoldStr = HoldStr & FieldName(i) & vbTab
        Next i
        HoldStr = HoldStr & FieldName(NumFields)
        PrintLine(1, HoldStr)

        For i = 1 To nobs
            If Pruned(i) = 0 Then
                HoldStr = ID(i) & vbTab
                ' A parent is written by identifier only if it was kept.
                If Pruned(seqsire(i)) = 1 Then HoldStr = HoldStr & "0" & vbTab Else HoldStr = HoldStr & ID(seqsire(i)) & vbTab
                If Pruned(seqdam(i)) = 1 Then HoldStr = HoldStr & "0" & vbTab Else HoldStr = HoldStr & ID(seqdam(i)) & vbTab
                For j = 4 To NumFields - 1
                    HoldStr = HoldStr & Record(i, j) & vbTab
                Next j
                HoldStr = HoldStr & Record(i, NumFields)
                PrintLine(1, HoldStr)
            End If
        Next i
        FileClose(1)
        ' ProcessPedFile(0) loads the file from scratch, resetting the shown fields and proband.
        If Mode = 1 Then
            OpenedFile = PrunedFile
            ProcessPedFile(0)
            Pedigree.Text = "Pedigree Viewer  " & OpenedFile
        End If
    End Sub

    ''' <summary>
    ''' Saves the current part pedigree to a new file named after the original plus the individual
    ''' count, then offers to open it. If a selection is shown but not yet reduced, it reloads
    ''' first.
    ''' </summary>
    Public Sub SavePartPedigree()
        Dim Response As Integer
        Response = 0
        Dim i, J5 As Integer
        Dim OldFileName, NewFileName, FileExt As String
        ' A full view cannot be saved here; a shown selection is first reduced by reload, which
        ' also refreshes the statistics window if it is open.
        If Not PedShown = "part" Then
            If Displaymode = "all" Then
                MsgBox("Please select just part of your pedigree, and then optimise the display before saving yourpart pedigree")
                Exit Sub
            Else
                Response = MsgBox("Please optimise your part-pedigree before saving it.  Click OK to do this now", MsgBoxStyle.OkCancel)
                If Response = MsgBoxResult.Cancel Then Exit Sub
                If Response = MsgBoxResult.Ok Then
                    reload()
                    If PedStats.Visible Then Statistics()
                End If
            End If
        End If

        OldFileName = Mid(OpenedFile, 1, Len(OpenedFile) - 4)
        FileExt = Mid(OpenedFile, Len(OpenedFile) - 3, 4)
        ' For example, "herd.txt" with 120 individuals becomes "herd_120.txt".
        NewFileName = OldFileName & "_" & Trim(Str(nobs)) & FileExt
        FileOpen(1, NewFileName, OpenMode.Output, OpenAccess.Write)

        HoldStr = ""
        For i = 1 To NumFields - 1
            HoldStr = HoldStr & FieldName(i) & vbTab
        Next i
        HoldStr = HoldStr & FieldName(NumFields)
        PrintLine(1, HoldStr)

        ' Same row layout as SavePruned, with every individual written.
        For i = 1 To nobs
            HoldStr = ID(i) & vbTab
            HoldStr = HoldStr & ID(seqsire(i)) & vbTab
            HoldStr = HoldStr & ID(seqdam(i)) & vbTab
            For J5 = 4 To NumFields - 1
                HoldStr = HoldStr & Record(i, J5) & vbTab
            Next J5
            HoldStr = HoldStr & Record(i, NumFields)
            PrintLine(1, HoldStr)
        Next i

        FileClose(1)
        ' Yes reopens the saved file through ProcessPedFile(0).
        Response = MsgBox("Part Pedigrees save as " & NewFileName & vbCr & vbCr & "Click Yes to open this file now", MsgBoxStyle.YesNo)
        If Response = MsgBoxResult.Yes Then
            OpenedFile = NewFileName
            ProcessPedFile(0)
            Pedigree.Text = "Pedigree Viewer  " & OpenedFile
        End If
        Exit Sub

    End Sub
End Module
End Namespace
