' Collects mate-selection settings on a form, packs the loaded pedigree into integer, real and
' character-code arrays, and passes them to a native library. That library then runs in stages on
' a worker thread. The library reports back through one callback, GetConsoleLine, which reads the
' last line of ConsoleLine.txt and acts on its tag: console text, frontier points, per-generation
' history, a changed mating count, or print and update acknowledgements. Frontier points and
' history arrays feed PlotFrontier and Plot_F, which draw into off-screen bitmaps that are copied
' to the picture boxes and repainted from them. Requests from the user or from the convergence
' test go out through UpdateMS, which writes Update.txt and then creates a GUIflag file. The flags
' MateSelRunning, FrontierDone, StopNow, PauseNow and DontUpdate are shared by the UI thread and
' the worker.
Imports System.IO
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Threading
Namespace Pedigree
Public Class MateSel
    Dim Version As String
    ''' <summary>
    ''' Lower-cased characters 2 to 10 of the last console line; GetConsoleLine branches on this
    ''' value.
    ''' </summary>
    Dim ReactionType As String
    ''' <summary>
    ''' All drawing goes to these bitmaps first; the Paint handlers redraw from them, so a plot
    ''' survives the picture box being covered or invalidated.
    ''' </summary>
    Dim BitmapFront As Bitmap
    Dim BitmapInb As Bitmap
    Dim GraphFront As Graphics
    Dim GraphInb As Graphics
    ''' <summary>
    ''' Mapping state for PicScale, PicX and PicY, shared by both plots; each plot sets PicH and
    ''' PicW to its own box before scaling.
    ''' </summary>
    Dim PicH, PicW As Integer
    Dim Xtop, Xbot, Ytop, Ybot, Xdiff, Ydiff As Single
    ''' <summary>
    ''' 256 pens per colour, from pale (low index) to full colour (index 255), used to shade history
    ''' trails so newer segments are darker.
    ''' </summary>
    Dim myPenRonW(), myPenGonW() As Pen
    Dim MateSelRunning, FrontierDone, DontUpdate As Boolean
    ''' <summary>
    ''' FPi and FPn are the current frontier point and the point count; HistLen is the number of
    ''' history entries filled and HistLength their allocated capacity; TrackLength is how many
    ''' recent entries are drawn.
    ''' </summary>
    Dim FPi, FPn, HistLen, HistLength, TrackLength, Converged As Integer
    ''' <summary>
    ''' Frontier arrays (xG_F, xAxF, Degree, WDF) use indices 1..FPn; the history arrays xG_H and
    ''' xAxH use 0..HistLen with entry 0 as a seed.
    ''' </summary>
    Dim xG_F(), xAxF(), xG_H(), xAxH(), Degree(), WDF() As Single
    Dim DegToRad, FitnessH(), F_mateselH(), F_maxH() As Single
    ''' <summary>
    ''' xAx0 and xG0 hold frontier point 1 (the 0 degree end); xAx90 and xG90 hold point FPn (the 90
    ''' degree end).
    ''' </summary>
    Dim PercentConverged, xAx0, xAx90, xG0, xG90, xG_Now, xAxNow As Single
    ''' <summary>
    ''' Running maximum of F_maxH, trimmed in Plot_F before the inbreeding graph's y range is set.
    ''' </summary>
    Dim MaxFplot As Single
    ''' <summary>
    ''' AllGenH gives the x axis of the inbreeding graph; GenerationH is what the convergence test
    ''' and the MaxNewGens stop compare against.
    ''' </summary>
    Dim GenerationH(), AllGenH() As Integer
    ''' <summary>
    ''' Set from GenerationH on each "plotpoint" entry only; "later_gen" lines advance the
    ''' generation without touching it.
    ''' </summary>
    Dim LastSolutionChanged As Integer

    ' Setup file parameters:
    Dim Grouping, nParas, IndexType, MinNewGens, AbsMinNewGens As Integer
    Dim MaxNewGens, PrintNow, StopNow, PauseNow As Integer
    Dim WeightOnxAx2, xAx2Limit, TargetDegrees, WeightOnF, F_Threshold, WeightOnF_T As Single
    Dim ConvergePercentTarget, NoChangePercent As Single

    ''' <summary>
    ''' Every argument is ByRef, so the library gets addresses; for the arrays the caller passes
    ''' element 0, and the library reads the buffer from that address on.
    ''' </summary>
    <DllImport("MateSel.dll", EntryPoint:="VB_to_For_data_", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Sub VB_to_For_data_(ByRef IntParaSize As Integer, ByRef IntPara As Integer, ByRef RealParaSize As Integer, ByRef RealPara As Single, ByRef IntDataSize As Integer, ByRef IntData As Integer, _
      ByRef RealDataSize As Integer, ByRef RealData As Single, ByRef StringSize As Integer, ByRef StringData As Integer, ByRef InvokeCallback As Integer, ByVal x As CallbackHandler)
    End Sub
    ''' <summary>
    ''' Buffer sizes. Each array is ReDimmed to its size as upper bound, so entries 1..size hold
    ''' data and element 0 is only the start address.
    ''' </summary>
    Dim IntParaSize, RealParaSize, IntDataSize, RealDataSize, StringSize As Integer
    Dim IntPara() As Integer
    Dim RealPara() As Single
    Dim IntData(), StringData() As Integer
    Dim RealData() As Single

    ''' <summary>
    ''' Signature of the single callback the library calls whenever it has written a new line to
    ''' ConsoleLine.txt.
    ''' </summary>
    Public Delegate Sub CallbackHandler()
    ''' <summary>
    ''' Held in a field so the delegate stays referenced while the library can still call it during
    ''' the worker's stages.
    ''' </summary>
    Dim CallbackConsole As CallbackHandler
    ''' <summary>
    ''' Single slot read by AccessConsole; Invoke is synchronous, so each line is added to the list
    ''' before the next one is assigned.
    ''' </summary>
    Dim ConsoleString As String

    ''' <summary>
    ''' Stage entry points, called one after another on the worker thread in RunMateSelFortran, each
    ''' given the same callback.
    ''' </summary>
    <DllImport("MateSel.dll", EntryPoint:="CalcNRM_", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Sub CalcNRM_(ByVal x As CallbackHandler)
    End Sub
    <DllImport("MateSel.dll", EntryPoint:="GetSibGroups_", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Sub GetSibGroups_(ByVal x As CallbackHandler)
    End Sub
    <DllImport("MateSel.dll", EntryPoint:="Frontier_", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Sub Frontier_(ByVal x As CallbackHandler)
    End Sub
    <DllImport("MateSel.dll", EntryPoint:="EvolAlgMScall_", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Sub EvolAlgMScall_(ByVal x As CallbackHandler)
    End Sub
    ''' <summary>
    ''' Called after the evolutionary stage has returned.
    ''' </summary>
    <DllImport("MateSel.dll", EntryPoint:="DeAllocate_", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Sub DeAllocate_()
    End Sub
    Dim FortranThread As Thread

    Private Sub MateSel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both bitmaps are sized once from the picture boxes at load, while the plots later take
        ' their scaling from the boxes' current sizes.
        BitmapFront = New Bitmap(PicFront.Width, PicFront.Height, PicFront.CreateGraphics)
        BitmapInb = New Bitmap(PicInb.Width, PicInb.Height, PicInb.CreateGraphics)
        GraphFront = Graphics.FromImage(BitmapFront)
        GraphInb = Graphics.FromImage(BitmapInb)
        ' 4*Atan(1) is pi, so DegToRad is pi/180, about 0.017453.
        DegToRad = 4 * Atan(1) / 180
        ReDim myPenRonW(255), myPenGonW(255)
        Dim i As Integer
        ' Indices 0 to 20 share one pale tint (235 in the two faded channels) so the oldest
        ' segments stay visible; from 21 on the faded channels are 255-i, so index 100 gives
        ' (255,155,155) and index 255 gives pure red or green.
        For i = 0 To 20
            myPenRonW(i) = New Pen(Color.FromArgb(255, 255 - 20, 255 - 20), 2)
            myPenGonW(i) = New Pen(Color.FromArgb(255 - 20, 255, 255 - 20), 2)
        Next i
        For i = 21 To 255
            myPenRonW(i) = New Pen(Color.FromArgb(255, CByte(255 - i), CByte(255 - i)), 2)
            myPenGonW(i) = New Pen(Color.FromArgb(CByte(255 - i), 255, CByte(255 - i)), 2)
        Next i
        ' Choose the appropriate help file
        HelpProvider1.HelpNamespace = "pedigree.chm"
        ' The position of each entry becomes IndexType; PlotFrontier treats 3 and above as
        ' target-degree types and 1 or 2 as coancestry-limit types.
        cbIndexType.Items.Clear()
        cbIndexType.Items.Add("0. Weighting l on coancestry:  xG + l*xAx/2")
        cbIndexType.Items.Add("1. Hard constraint on coancestry")
        cbIndexType.Items.Add("2. Soft constraint on coancestry")
        cbIndexType.Items.Add("3. Hard constraint on Target Degrees")
        cbIndexType.Items.Add("4. Soft constraint on Target Degrees")
        cbIndexType.Items.Add("5. Project to Target Degrees line")
        cbIndexType.Items.Add("6. Projection plus deviation penalty")
        cbIndexType.SelectedIndex = 3
        ' Parameters use indices 1..19 throughout; RunMateSel, UpdateMSparas and AccessTextbox
        ' read or write the boxes by these numbers.
        nParas = 19
        Dim ParaText(nParas), DefVal(nParas) As String
        ParaText(1) = "Weight on xAx/2"
        DefVal(1) = "-10.0"
        ParaText(2) = "Max permissable xAx/2"
        DefVal(2) = ".075"
        ParaText(3) = "Target Degrees"
        DefVal(3) = "25"
        ParaText(4) = "Weight on progeny F"
        DefVal(4) = "-1"
        ParaText(5) = "Progeny F threshold"
        DefVal(5) = "0.24"
        ParaText(6) = "Weight on F threshold"
        DefVal(6) = "0"
        ParaText(7) = "NRM limit"
        DefVal(7) = "0.00"
        ParaText(8) = "NRM generations"
        DefVal(8) = "999"
        ParaText(9) = "Matings to be made"
        DefVal(9) = "50"
        ParaText(10) = "Grouping"
        DefVal(10) = "False"
        ParaText(11) = "Frontier degree gap"
        DefVal(11) = "10"
        ParaText(12) = "Frontier  0 degree gens"
        DefVal(12) = "1000"
        ParaText(13) = "Frontier 90 degree gens"
        DefVal(13) = "1500"
        ParaText(14) = "Frontier xx degree gens"
        DefVal(14) = "500"
        ParaText(15) = "Target % converged"
        DefVal(15) = "99.9"
        ParaText(16) = "% since last change"
        DefVal(16) = "10"
        ParaText(17) = "No-Change generations"
        DefVal(17) = "500"
        ParaText(18) = "Minimum generations"
        DefVal(18) = "1000"
        ParaText(19) = "Maximum generations"
        DefVal(19) = "10000"

        HoldStr = ParaLBArray.GetText(2)
        Dim ys As Integer
        ys = 40
        Dim diffy As Integer
        diffy = 24
        ' Left column, parameters 1 to 8, one row every 24 pixels with an extra 20-pixel gap
        ' before rows 4 and 7; row 4 sits at Y = 6 + 60 + 96 = 162.
        For i = 1 To 8
            If i = 4 Then
                ys = ys + 20
            End If
            If i = 7 Then
                ys = ys + 20
            End If
            ParaLBArray.AddLabel(6 + ys + diffy * i, 2, 120, 16) ' Y, X, width, height
            ParaTBarray.AddTextBox(4 + ys + diffy * i, 120, 50) ' Y, X, Width
            ParaLBArray.SetText(i, ParaText(i))
            ParaTBarray.SetText(i, DefVal(i))
            ParaTBarray.Visible(i, True)
        Next

        HoldStr = ParaLBArray.GetText(2)
        ys = 40
        ' Right column, parameters 9 to 19, numbered again from row 1 (i - 8), with extra gaps
        ' before 11 and 15.
        For i = 9 To nParas
            If i = 11 Then
                ys = ys + 20
            End If
            If i = 15 Then
                ys = ys + 20
            End If
            ParaLBArray.AddLabel(6 + ys + diffy * (i - 8), 202, 120, 16)
            ParaTBarray.AddTextBox(4 + ys + diffy * (i - 8), 320, 50) ' Y, X, Width
            ParaLBArray.SetText(i, ParaText(i))
            ParaTBarray.SetText(i, DefVal(i))
        Next

        ' Only parameters 1 to 6 and 9 stay visible until ShowMore reveals the rest.
        For i = 7 To 8
            ParaLBArray.Visible(i, False)
            ParaTBarray.Visible(i, False)
        Next
        For i = 10 To nParas
            ParaLBArray.Visible(i, False)
            ParaTBarray.Visible(i, False)
        Next

        ' The checkboxes are placed relative to text box 7, so they follow the left column's
        ' layout.
        cbTrackConvergence.Top = ParaTBarray(7).Top + 45
        cbManualStop.Top = cbTrackConvergence.Top + 20
        MateSelRunning = False
        cbTrackConvergence.Checked = False
        lbConsole.Items.Add("MateSel console")

        ' The form is shown before an auto-run starts, so the console and plots are on screen
        ' while the setup runs.
        Me.Show()

        ' In auto-run mode convergence tracking is on and manual stop is off, so the convergence
        ' test in GetConsoleLine is what ends the run.
        If AutoRunMateSel = 1 Then
            cbManualStop.Checked = False
            cbTrackConvergence.Checked = True
            ShowMore()
            RunMateSel()
        End If

    End Sub
    Public Sub RunMateSel()
        Version = "1.5"
        ' The callback is bound before the running check, so a rejected second call leaves the
        ' same delegate in place.
        CallbackConsole = AddressOf GetConsoleLine

        ' Only one run at a time: the flag stays True until the worker thread finishes or setup
        ' aborts.
        If MateSelRunning = True Then
            MsgBox("Matesel is already running.  Please wait till it is finished before re-running")
            Exit Sub
        End If
        MateSelRunning = True
        CloseConverge = True
        FrontierDone = False
        DontUpdate = False
        ' Clears the convergence window's readouts and ticks so nothing from a previous run shows.
        Converge.tbPcConv.Text = "?"
        Converge.tbPcSince.Text = "?"
        Converge.tbPcSinceScaledTarget.Text = "Scaled"
        Converge.tbNoChGens.Text = "?"
        Converge.tbGeneration.Text = "?"
        Converge.cbMaxGensMet.Checked = False
        Converge.cbMinNoChangeMet.Checked = False
        Converge.cbPcSinceMet.Checked = False
        Converge.cbAbsMinGensMet.Checked = False
        Converge.cbPcConvMet.Checked = False
        If Converge.Visible Then
            Converge.Hide()
        End If

        ' Blank both graphs, copy the empty bitmaps to screen, and let the UI repaint before the
        ' long setup.
        GraphFront.Clear(PicFront.BackColor)
        PicFront.CreateGraphics().DrawImage(BitmapFront, 0, 0)
        GraphInb.Clear(PicInb.BackColor)
        PicInb.CreateGraphics().DrawImage(BitmapInb, 0, 0)
        Application.DoEvents()

        PrintNow = 0
        StopNow = 0
        PauseNow = 0
        ' Capacity starts at 1000 and grows by half when exceeded; entry 0 is a seed, so plotting
        ' from i-1 works when the first drawn index is 1.
        HistLength = 1000
        HistLen = 0
        TrackLength = 100
        ReDim xG_H(HistLength), xAxH(HistLength), FitnessH(HistLength), F_mateselH(HistLength), F_maxH(HistLength), GenerationH(HistLength), AllGenH(HistLength)
        FitnessH(0) = -1.0E-45
        GenerationH(0) = 0
        AllGenH(0) = 0
        MaxFplot = 0
        xAxNow = 0
        xG_Now = 0

        Dim nHI As Integer
        Dim CandStatusField, SexField, MatingGroupField As Integer
        CandStatusField = 0
        ' Header match ignores case and surrounding spaces; if two fields match, the later one
        ' wins.
        For wh = 1 To NumFields
            If Trim(LCase(FieldName(wh))) = "index" Then nHI = wh
            If Trim(LCase(FieldName(wh))) = "cand" Or Trim(LCase(FieldName(wh))) = "candidate" Or Trim(LCase(FieldName(wh))) = "candstat" Then CandStatusField = wh
            If Trim(LCase(FieldName(wh))) = "sex" Or Trim(LCase(FieldName(wh))) = "gender" Then SexField = wh
            If Trim(LCase(FieldName(wh))) = "matinggroup" Or Trim(LCase(FieldName(wh))) = "mgroup" Then MatingGroupField = wh
        Next
        ' Runs after the scan, so with no fields the loop simply does nothing and this check
        ' aborts.
        If NumFields < 1 Then
            MsgBox("MateSel: Please open a suitable pedigree file.  Aborting run")
            Converge.Hide()
            Me.Hide()
            MateSelRunning = False
            Exit Sub
        End If
        If nHI = 0 Then
            MsgBox("MateSel: No field 'Index' in header of input file.  Aborting run")
            MateSelRunning = False
            Converge.Hide()
            Me.Hide()
            MateSelRunning = False
            Exit Sub
        End If
        If CandStatusField = 0 Then
            MsgBox("MateSel: No field 'Cand' or 'Candidate' or 'Candstat' in header of input file.  Aborting run")
            MateSelRunning = False
            Converge.Hide()
            Me.Hide()
            MateSelRunning = False
            Exit Sub
        End If
        If SexField = 0 Then
            MsgBox("MateSel: No field 'Sex' or 'Gender' in header of input file.  Aborting run")
            MateSelRunning = False
            Converge.Hide()
            Me.Hide()
            MateSelRunning = False
            Exit Sub
        End If
        Dim x As Integer = 0
        Dim CurNew, mode As Integer
        Dim xAx_Offset As Integer
        Dim HistFF, HistFN, HistFX, NRM_Gens, CC_Type, CC_Limit, InBred, Trials, Generations, BoostFreq As Integer
        Dim MatingsTBO, WDFswitchTBI, CandF_ThresholdTBI As Single

        ' "t" and "f" are turned into True and False; other text goes through CType, so "True",
        ' "0" or "1" work, while text such as "yes" throws and aborts with "Invalid entry".
        HoldStr = Trim(ParaTBarray.GetText(10)) ' Grouping
        If LCase(HoldStr) = "f" Then HoldStr = False
        If LCase(HoldStr) = "t" Then HoldStr = True
        Dim Grouptf As Boolean
        Try
            Grouptf = CType(HoldStr, Boolean)
        Catch exc As Exception
            MsgBox("Invalid entry")
            MateSelRunning = False
            Exit Sub
        End Try
        ' Grouping needs a mating-group field to fill block 3 of IntData.
        If Grouptf And MatingGroupField = 0 Then
            MsgBox("MateSel: No field 'MatingGroup' or 'mGroup' in header of input file.  Aborting run")
            MateSelRunning = False
            Converge.Hide()
            Me.Hide()
            MateSelRunning = False
            Exit Sub
        End If

        ' Any unconvertible entry aborts the whole setup with one message and clears the running
        ' flag; unlike the header checks, the form stays open for correction.
        Try
            IndexType = cbIndexType.SelectedIndex
            MinNewGens = CType(ParaTBarray.GetText(17), Integer) ' MinNewGens
            AbsMinNewGens = CType(ParaTBarray.GetText(18), Integer) ' AbsMinNewGens
            MaxNewGens = CType(ParaTBarray.GetText(19), Integer) ' MaxNewGens
            PrintNow = 0
            StopNow = 0
            HoldStr = Trim(ParaTBarray.GetText(10)) ' Grouping
            If LCase(HoldStr) = "f" Then HoldStr = False
            If LCase(HoldStr) = "t" Then HoldStr = True
            Grouptf = CType(HoldStr, Boolean)
            If Grouptf = True Then Grouping = 1 Else Grouping = 0

            Matings = CType(ParaTBarray.GetText(9), Integer) ' Matings
            ' These values have no text box; note that the "NRM generations" box (8) feeds
            ' Generations, while NRM_Gens is fixed at 8.
            xAx_Offset = 1000
            HistFF = CType(ParaTBarray.GetText(12), Integer) ' HistFF 0 degree FF gens
            HistFN = CType(ParaTBarray.GetText(13), Integer) ' HistFN 90 degree FF gens
            HistFX = CType(ParaTBarray.GetText(14), Integer) ' HistFX 45 degree FF gens
            NRM_Gens = 8
            CC_Type = 1
            CC_Limit = 2
            InBred = 0
            Trials = 1
            Generations = CType(ParaTBarray.GetText(8), Integer) ' NRM generations
            BoostFreq = 999
            mode = 0
            CurNew = 1

            WeightOnxAx2 = CType(ParaTBarray.GetText(1), Single)
            xAx2Limit = CType(ParaTBarray.GetText(2), Single)
            TargetDegrees = CType(ParaTBarray.GetText(3), Single)
            WeightOnF = CType(ParaTBarray.GetText(4), Single)
            F_Threshold = CType(ParaTBarray.GetText(5), Single)
            WeightOnF_T = CType(ParaTBarray.GetText(6), Single)
            ConvergePercentTarget = CType(ParaTBarray.GetText(15), Single)
            NoChangePercent = CType(ParaTBarray.GetText(16), Single)
            MatingsTBO = CType(ParaTBarray.GetText(11), Single)
            WDFswitchTBI = CType(ParaTBarray.GetText(7), Single)
            CandF_ThresholdTBI = 0

        Catch exc As Exception
            MsgBox("Invalid entry")
            MateSelRunning = False
            Exit Sub
        End Try

        ' Clamped to 0..89.9, then anything under 1e-5 (0 included) becomes -0.00001, which
        ' Get_Coords maps to the 0 degree end of the frontier.
        If TargetDegrees < 0.0 Then TargetDegrees = 0
        If TargetDegrees > 89.9 Then TargetDegrees = 89.9
        If TargetDegrees < 0.00001 Then TargetDegrees = -0.00001
        lbConsole.Items.Clear()

        ' Setup the data and call the routine
        Dim ChromoSize, NCData, Nf, Nx As Integer
        Dim y2, x2, z As Integer
        ' Each label is sent as exactly ChromoSize character codes, padded with spaces.
        ChromoSize = 10
        NCData = 1
        Nf = 0
        Nx = 0
        ' IntPara entries 1 to 26 carry parameters and entry 27 carries the check value 12345;
        ' RealPara uses 1 to 12.
        IntParaSize = 27
        RealParaSize = 12
        ' Five per-animal blocks (sire, dam, sex, group, candidate status) plus one slot for the
        ' 67890 check; with nobs = 100 the size is 501 and the check sits in 501.
        IntDataSize = 5 * nobs + 2 * Nx + 1
        If Nx > 0 Then IntDataSize = IntDataSize + 2
        x = 0
        'Number should match Calcfor213_7.for
        For y = 1 To nobs
            If Val(Record(y, CandStatusField)) > 0 Then
                For x2 = 1 To Nx

                Next x2
            End If
        Next y
        ' One per-animal block for the index value plus one per Nf; with Nf and Nx at 0 this is
        ' nobs.
        RealDataSize = (1 + Nf) * nobs + x
        x = 0
        For x2 = 1 To Nx

        Next x2
        RealDataSize = RealDataSize + x
        x = 0
        For x2 = 1 To Nx

        Next x2
        ' Ten codes per label (the index label plus Nf and Nx labels), one slot for the path
        ' length, then one per path character; a 20-character path gives 10 + 1 + 20 = 31, which
        ' the check after filling compares with.
        StringSize = ChromoSize * (NCData + Nf + Nx + x) + 1 + Len(MyOpenFilePath)
        ReDim IntPara(IntParaSize), RealPara(RealParaSize), IntData(IntDataSize)
        ReDim RealData(RealDataSize), StringData(StringSize)
        ' The slot order is read positionally on the library side, so inserting or moving a
        ' parameter shifts every later one.
        IntPara(1) = IndexType
        IntPara(2) = MinNewGens
        IntPara(3) = AbsMinNewGens
        IntPara(4) = MaxNewGens
        IntPara(5) = PrintNow
        IntPara(6) = StopNow
        IntPara(7) = Grouping
        IntPara(8) = Matings
        IntPara(9) = xAx_Offset
        IntPara(10) = HistFF
        IntPara(11) = HistFN
        IntPara(12) = HistFX
        IntPara(13) = NRM_Gens
        IntPara(14) = CC_Type
        IntPara(15) = CC_Limit
        IntPara(16) = InBred
        IntPara(17) = Trials
        IntPara(18) = Generations
        IntPara(19) = BoostFreq
        IntPara(20) = mode
        IntPara(21) = CurNew
        IntPara(22) = nobs
        IntPara(23) = Nf
        IntPara(24) = NCData
        IntPara(25) = Nx
        IntPara(26) = ChromoSize
        IntPara(IntParaSize) = 12345 ' IntParaSize Check
        RealPara(1) = WeightOnxAx2
        RealPara(2) = xAx2Limit
        RealPara(3) = TargetDegrees
        RealPara(4) = WeightOnF
        RealPara(5) = F_Threshold
        RealPara(6) = WeightOnF_T
        RealPara(7) = ConvergePercentTarget
        RealPara(8) = NoChangePercent
        RealPara(9) = MatingsTBO
        RealPara(10) = WDFswitchTBI
        RealPara(11) = CandF_ThresholdTBI
        ' The numeric value of the missing-value text is passed so the library can tell missing
        ' index values apart.
        RealPara(12) = Val(Missing)

        ' Block k starts at k*nobs, so with nobs = 100 animal 7's dam is at 107 and its sex at
        ' 207.
        For y = 1 To nobs
            IntData((0 * nobs) + y) = seqsire(y)
            IntData((1 * nobs) + y) = seqdam(y)
            ' Sex coding: "." gives 0, "m" gives 1, "f" gives 2 (either case), anything else is
            ' taken numerically, with non-numeric text giving 0 through Val.
            If Record(y, SexField) = "." Then
                IntData((2 * nobs) + y) = 0
            ElseIf LCase(Record(y, SexField)) = "m" Then
                IntData((2 * nobs) + y) = 1
            ElseIf LCase(Record(y, SexField)) = "f" Then
                IntData((2 * nobs) + y) = 2
            Else : IntData((2 * nobs) + y) = Val(Record(y, SexField))
            End If

            ' Without grouping every animal gets group 0, as does an animal whose group is ".".
            If Grouptf Then ' Grouping
                If Record(y, MatingGroupField) = "." Then
                    IntData((3 * nobs) + y) = 0
                Else
                    IntData((3 * nobs) + y) = Val(Record(y, MatingGroupField))
                End If
            Else
                IntData((3 * nobs) + y) = 0
            End If

            ' Candidate status is numeric; "." becomes 0.
            If Record(y, CandStatusField) = "." Then
                IntData((4 * nobs) + y) = 0
            Else
                IntData((4 * nobs) + y) = Val(Record(y, CandStatusField))
            End If
        Next y ' y=1,nobs: filling IntData
        IntData(IntDataSize) = 67890 ' IntDataSize Check

        ' Per-locus and per-trait arrays are sized from Nf and Nx, which are 0 here, so only block
        ' 0 of RealData carries data.
        Dim F(,), xAx(,,) As Single
        Dim xAxCnow(), xAxCT(), xAxSC(), xAxKC() As Single
        Dim LLabel(), xLabel() As String
        ReDim F(nobs, Nf), xAx(nobs, Nf, 3)
        ReDim xAxCnow(Nx), xAxCT(Nx), xAxSC(Nx), xAxKC(Nx)
        ReDim LLabel(Nf), xLabel(Nx)

        ' RealData uses the same block layout as IntData: block z at z*nobs + y, with block 0
        ' holding each animal's index value or the missing value for ".".
        For y = 1 To nobs
            z = 0
            If Record(y, nHI) = "." Then
                RealData((z * nobs) + y) = Val(Missing)
            Else
                RealData((z * nobs) + y) = Val(Record(y, nHI))
            End If
            For locus = 1 To Nf
                z = z + 1
                RealData((z * nobs) + y) = F(y, locus)
            Next locus
            For trait = 1 To Nx
                z = z + 1
                RealData((z * nobs) + y) = xAx(y, trait, 1)
                z = z + 1
                RealData((z * nobs) + y) = xAx(y, trait, 2)
                z = z + 1
                RealData((z * nobs) + y) = xAx(y, trait, 3)
            Next trait
        Next y

        ' The last 4*Nx slots of RealData hold four per-trait values after the per-animal blocks.
        z = RealDataSize - 4 * Nx
        For trait = 1 To Nx
            z = z + 1
            RealData(z) = xAxCnow(trait)
            z = z + 1
            RealData(z) = xAxCT(trait)
            z = z + 1
            RealData(z) = xAxSC(trait)
            z = z + 1
            RealData(z) = xAxKC(trait)
        Next trait


        ' The first ten codes spell "Index1" followed by four spaces (code 32), then come the Nf
        ' and Nx labels in the same ten-code form.
        z = 0
        For x2 = 1 To ChromoSize
            z = z + 1
            StringData(z) = Asc(Mid("Index1" + Space(ChromoSize), x2, 1))
        Next x2
        For y2 = 1 To Nf
            For x2 = 1 To ChromoSize
                z = z + 1
                StringData(z) = Asc(Mid(LLabel(y2) + Space(ChromoSize), x2, 1))
            Next x2
        Next y2
        For y2 = 1 To Nx
            For x2 = 1 To ChromoSize
                z = z + 1
                StringData(z) = Asc(Mid(xLabel(y2) + Space(ChromoSize), x2, 1))
            Next x2
        Next y2

        z = z + 1
        ' The path length comes before its characters so the reader knows how many codes follow.
        StringData(z) = Len(MyOpenFilePath)
        For x2 = 1 To Len(MyOpenFilePath)
            z = z + 1
            StringData(z) = Asc(Mid(MyOpenFilePath, x2, 1))
        Next

        ' z counts the slots actually written; it must land exactly on StringSize.
        If z <> StringSize Then MsgBox("Mismatch on StringSize")

        If Grouping = 1 Then MsgBox("Please note that Grouping is at an alpha tesing stage and some grouping features may be non-operational")

        ' The native run happens off the UI thread. Its callbacks reach the console, the matings
        ' box, the convergence window and UpdateMS through Invoke.
        FortranThread = New Thread(AddressOf RunMateSelFortran)
        FortranThread.Start()
    End Sub
    Protected Sub RunMateSelFortran()
        ' AccessConsole adds "Clear" and then empties the list, so this wipes the console.
        ConsoleString = "Clear"
        AccessConsole()
        ConsoleString = "Routine Matesel Version " + Version
        AccessConsole()
        ConsoleString = "Chris Sample  Copyright"
        AccessConsole()
        ConsoleString = "Please do not provide a copy of source code to other parties"
        AccessConsole()
        ' Sets the process-wide working directory; the relative names ConsoleLine.txt, Update.txt
        ' and GUIflag used later resolve against it.
        My.Computer.FileSystem.CurrentDirectory = Application.StartupPath
        Dim InvokeCallback As Integer = 1
        ' Hands the library every buffer by the address of element 0, together with the sizes,
        ' before any stage runs.
        VB_to_For_data_(IntParaSize, IntPara(0), RealParaSize, RealPara(0), IntDataSize, IntData(0), RealDataSize, RealData(0), StringSize, StringData(0), InvokeCallback, CallbackConsole)
        ' The stages block the worker one after another; every callback during them runs
        ' GetConsoleLine on this thread.
        CalcNRM_(CallbackConsole)
        GetSibGroups_(CallbackConsole)
        Frontier_(CallbackConsole)
        ' From here on Stop, Print and Close write Update.txt at once instead of only setting a
        ' flag.
        FrontierDone = True
        EvolAlgMScall_(CallbackConsole)
        DeAllocate_()
        ' Mode 0 reads the mating results, writes OutMatings.txt and echoes the list to the
        ' console.
        MatingList(0)
        ConsoleString = "MateSel run completed"
        AccessConsole()
        ' Cleared before the auto-run shutdown below, so a later run is accepted whenever the
        ' process continues.
        MateSelRunning = False
        Application.DoEvents()
        ' In auto-run mode the whole process ends here: the main window is disposed on its own
        ' thread (the default instance of this one would be a new window), and its Disposed ends.
        If AutoRunMateSel = 1 Then Me.Invoke(New MethodInvoker(Sub() Pedigree.Dispose()))
        ' The convergence window is told to stay open once the run has finished.
        CloseConverge = False
        Converge.KeepOpen()
    End Sub
    ''' <summary>
    ''' Reads the library's result file from the pedigree file's folder: a header line, then seven
    ''' values per mating (sire, dam, two skipped integers, the sire's index, the mating's index,
    ''' progeny F). The arrays are sized to Matings, so fewer records than Matings make Input throw
    ''' and end in the message below.
    ''' </summary>
    Public Sub MatingList(ByVal mode As Integer) 'mode=0 or 1; read and display, or read only
        ReDim MatingSire(Matings), MatingDam(Matings), MatingIndex(Matings), MatingF(Matings)
        FileOpen(7, MyOpenFilePath + "OutMatingsDLL.txt", OpenMode.Input, OpenAccess.Read)
        HoldStr = LineInput(7)
        Dim i, di As Integer
        Dim SireIndex As Single
        Dim errInput As Exception
        Dim notepadProcess As Process
        Try
            For i = 1 To Matings
                Input(7, MatingSire(i))
                Input(7, MatingDam(i))
                Input(7, di)
                Input(7, di)
                Input(7, SireIndex)
                Input(7, MatingIndex(i))
                ' The stored progeny index is the mean of the mating value and the sire's value;
                ' 12 and 10 give 11.
                MatingIndex(i) = (MatingIndex(i) + SireIndex) / 2
                Input(7, MatingF(i))
            Next
        Catch errInput
            ' The file is closed before the message so file number 7 is free for the next read.
            FileClose(7)
            MsgBox("Problem reading " + MyOpenFilePath + "OutMatings.txt.  Look for missing sires in that file - possible lack of legal solution under Natural Matings")
            Exit Sub
        End Try
        FileClose(7)
        ' OutMatings.txt is rewritten on each call, with animal numbers turned into IDs through
        ' ID().
        FileOpen(7, MyOpenFilePath + "OutMatings.txt", OpenMode.Output, OpenAccess.Write)
        PrintLine(7, "Mating        Sire          Dam        Prog_Index        Prog_F")
        For i = 1 To Matings
            PrintLine(7, i, ID(MatingSire(i)), ID(MatingDam(i)), MatingIndex(i), MatingF(i))
        Next
        FileClose(7)
        ' Mode 1 comes from a "printedok" reply and opens the file in Notepad; the path is quoted
        ' so spaces in it are kept.
        If mode = 1 Then
            Dim errProcess As Exception
            Try
                notepadProcess = New Process
                notepadProcess.StartInfo.CreateNoWindow = False
                notepadProcess.StartInfo.UseShellExecute = False
                notepadProcess.StartInfo.FileName = "notepad.exe"
                notepadProcess.StartInfo.Arguments = """" + MyOpenFilePath + "OutMatings.txt"""
                notepadProcess.Start()
            Catch errProcess
                MsgBox("Cannot find Notepad.exe or " + MyOpenFilePath + "OutMatings.txt")
            End Try
        Else
            ' Mode 0 echoes a tab-separated table; AccessConsole moves each line onto the UI
            ' thread when called from the worker.
            ConsoleString = " " : AccessConsole()
            ConsoleString = "Mating" + vbTab + "Sire" + vbTab + "Dam" + vbTab + "Prog_Index" + vbTab + "Prog_F" : AccessConsole()
            For i = 1 To Matings
                ConsoleString = Str(i) + vbTab + ID(MatingSire(i)) + vbTab + ID(MatingDam(i)) + vbTab + Str(MatingIndex(i)) + vbTab + Str(MatingF(i)) : AccessConsole()
            Next
        End If
    End Sub
    ''' <summary>
    ''' When called off the UI thread it re-invokes itself there and waits, reading ConsoleString
    ''' only once on that thread; the text "clear" in any case is added and then wiped with the
    ''' whole list.
    ''' </summary>
    Private Sub AccessConsole()
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf AccessConsole))
        Else
            lbConsole.Items.Add(ConsoleString)
            ' Keeps the newest line scrolled into view.
            lbConsole.TopIndex = lbConsole.Items.Count() - 1
            If LCase(ConsoleString) = "clear" Then lbConsole.Items.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Puts the current Matings value into text box 9 on the UI thread, for when the library lowers
    ''' the count.
    ''' </summary>
    Private Sub AccessTextbox()
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf AccessTextbox))
        Else
            ParaTBarray.SetText(9, Str(Matings))
        End If
    End Sub
    ''' <summary>
    ''' Runs on the worker thread each time the library signals a new line; while it has not
    ''' returned the library waits, which is how pausing works. It reads the last line of
    ''' ConsoleLine.txt and acts on its tag.
    ''' </summary>
    Public Sub GetConsoleLine()
        Dim firstentry As Boolean
        Dim sr As StreamReader
        ' Polls every 100 ms while paused; Stop and Resume clear PauseNow from the UI.
        If PauseNow = 1 Then
            Do While PauseNow = 1
                Thread.Sleep(100)
            Loop
        End If
        ' A stop asked for before the frontier is finished becomes StopNow = 2, a stop that is
        ' carried out later, in the convergence branch or once FrontierDone is set.
        If Not FrontierDone And StopNow = 1 Then
            MsgBox("MateSel will stop after completion of the Frontier. Click 'OK' to resume")
            StopNow = 2
        End If
        ' If the file is empty the default text survives and is shown as an ordinary console line.
        HoldStr = "Error reading console line." 'Set up a default error message
        sr = New StreamReader("ConsoleLine.txt")
        ' Only the last line of the file is kept.
        Do While Not sr.EndOfStream
            HoldStr = sr.ReadLine
        Loop
        sr.Close()
        sr.Dispose()
        ' The tag starts at character 2, so the first column of each line is skipped.
        ReactionType = LCase(Mid(HoldStr, 2, 9))
        If ReactionType = "printedok" Then
            MatingList(1)
        ElseIf ReactionType = "updatedok" Then
            DontUpdate = False
        ElseIf ReactionType = " matings:" Then
            Matings = CType(Val(Mid(HoldStr, 12, 8)), Integer)
            AccessTextbox()
            ' The warning is shown on the screen's thread, so it never stands beside a box of that
            ' thread as a second modal loop, and the run waits for its OK. It is posted: Invoke would
            ' run it here while the screen's Load, which starts an auto-run, has not yet returned.
            If Grouping = 0 Then Me.EndInvoke(Me.BeginInvoke(New MethodInvoker(Sub() MsgBox("Warning: Due to low number of candidates, setting Matings to " + Str(Matings)))))

        ElseIf ReactionType = "plotfront" Then ' Plot a point on the Frontier
            FPi = CType(Val(Mid(HoldStr, 12, 6)), Integer)
            FPn = CType(Val(Mid(HoldStr, 18, 6)), Integer)
            If FPi = 1 Then
                ReDim xG_F(FPn), xAxF(FPn), Degree(FPn), WDF(FPn)
            End If
            xG_F(FPi) = CType(Val(Mid(HoldStr, 24, 12)), Single)
            xAxF(FPi) = CType(Val(Mid(HoldStr, 36, 12)), Single)
            If FPi = FPn Then
                Call PlotFrontier()
            End If

        ElseIf ReactionType = "plotpoint" Or ReactionType = "later_gen" Then
            ' Plot a point on the inbreeding graph
            ' later_gen: Add some more generations, but don't change LastSolutionChanged
            If ReactionType = "plotpoint" Then
                ' Fields: all-generation 12-18, generation 19-25, xG 26-37, xAx 38-49, fitness
                ' 50-69, mean F 70-79, max F 80-89.
                HistLen = HistLen + 1
                If HistLen > HistLength Then
                    ' Growing by half: 1000 becomes 1500 and then 2250, with Preserve keeping the
                    ' entries already filled.
                    HistLength = 1.5 * HistLength
                    ReDim Preserve xG_H(HistLength), xAxH(HistLength), FitnessH(HistLength), F_mateselH(HistLength), F_maxH(HistLength), GenerationH(HistLength), AllGenH(HistLength)
                End If
                AllGenH(HistLen) = CType(Val(Mid(HoldStr, 12, 7)), Integer) ' Generation
                GenerationH(HistLen) = CType(Val(Mid(HoldStr, 19, 7)), Integer)
                xG_Now = CType(Val(Mid(HoldStr, 26, 12)), Single)
                xAxNow = CType(Val(Mid(HoldStr, 38, 12)), Single)
                xG_H(HistLen) = xG_Now
                xAxH(HistLen) = xAxNow
                FitnessH(HistLen) = CType(Val(Mid(HoldStr, 50, 20)), Single)
                F_mateselH(HistLen) = CType(Val(Mid(HoldStr, 70, 10)), Single) ' F_meanNow
                F_maxH(HistLen) = CType(Val(Mid(HoldStr, 80, 10)), Single)
                If F_maxH(HistLen) > MaxFplot Then MaxFplot = F_maxH(HistLen)
                LastSolutionChanged = GenerationH(HistLen)
                firstentry = True
            End If
            If ReactionType = "plotpoint" Or ReactionType = "later_gen" Then
                ' A "later_gen" line only rewrites the generation counters of the last entry;
                ' nothing is redrawn and Converge.Calc is told this is no new entry.
                If ReactionType = "later_gen" Then
                    AllGenH(HistLen) = CType(Val(Mid(HoldStr, 12, 7)), Integer)
                    GenerationH(HistLen) = CType(Val(Mid(HoldStr, 19, 7)), Integer)
                    firstentry = False
                End If
                If firstentry Then
                    Call PlotFrontier()
                    Call Plot_F()
                End If
                ' The convergence window and the stop request run on the UI thread, which owns the
                ' window (default form instances are per thread) and sends the buttons' requests.
                Me.Invoke(New MethodInvoker(Sub()
                    If cbTrackConvergence.Checked Then
                        If Not Converge.Visible Then
                            Converge.Show()

                            Converge.Left = Me.Left + Me.Width
                            Converge.Top = Me.Top
                        End If
                        Converge.Calc(GenerationH(HistLen), FitnessH(HistLen), firstentry, PercentConverged, LastSolutionChanged) ' Now calculate % converged
                        Converge.ConvergeTest(GenerationH(HistLen), LastSolutionChanged, PercentConverged, Converged)
                        ' And binds tighter than Or, so this stops either on convergence with
                        ' manual stop off, or on any pending stop (StopNow = 2).
                        If Converged = 1 And cbManualStop.Checked = False Or StopNow = 2 Then
                            StopNow = 1
                            UpdateMS()
                        End If
                    Else
                        ' Without tracking, the run is stopped once the generation reaches
                        ' MaxNewGens, unless manual stop is checked.
                        If GenerationH(HistLen) >= MaxNewGens And cbManualStop.Checked = False Then
                            StopNow = 1
                            UpdateMS()
                        End If
                    End If
                End Sub))
            End If
        Else
            ' Any other tag is plain text for the console.
            ConsoleString = HoldStr
            AccessConsole()
            If FrontierDone And StopNow = 2 Then
                StopNow = 1
                Me.Invoke(New MethodInvoker(AddressOf UpdateMS))
            End If
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Sets the world rectangle for PicX and PicY from its bottom-left and top-right corners;
    ''' widths under 5e-7 are raised to 5e-7 and heights within 1e-8 of zero become 1e-8, so the
    ''' divisions in PicX and PicY never see zero.
    ''' </summary>
    Private Sub PicScale(ByVal BL_X As Single, ByVal BL_Y As Single, ByVal TR_X As Single, ByVal TR_Y As Single)
        Xtop = TR_X
        Xbot = BL_X
        Xdiff = TR_X - BL_X
        If Xdiff < 0.0000005 Then Xdiff = 0.0000005 ' Protect against divide by zero
        Ytop = TR_Y
        Ydiff = TR_Y - BL_Y
        If Math.Abs(Ydiff) < 10 ^ -8 Then
            If Ydiff > 0 Then
                Ydiff = 10 ^ -8
            Else
                Ydiff = 10 ^ -8
            End If
        End If
    End Sub
    ''' <summary>
    ''' Linear map with Xbot at pixel 0 and Xbot + Xdiff at PicW; with PicW = 400, Xbot = -15 and
    ''' Xdiff = 125, x = 0 maps to 48.
    ''' </summary>
    Private Function PicX(ByVal Xin As Single) As Integer
        PicX = PicW * (Xin - Xbot) / Xdiff
    End Function
    ''' <summary>
    ''' Screen y grows downward, so Ytop maps to 0 and Ytop - Ydiff maps to PicH.
    ''' </summary>
    Private Function PicY(ByVal Yin As Single) As Integer
        PicY = PicH * (Ytop - Yin) / Ydiff
    End Function
    ''' <summary>
    ''' Draws max F (green) and mean F (red) of the last TrackLength history entries against
    ''' AllGenH, with the F threshold as a light line and a legend of current values.
    ''' </summary>
    Public Sub Plot_F()
        Dim i, lt As Integer
        Dim xmax, xmin, delX, ymax, ymin, delY As Single
        Dim fontF As New Font("MS Sans Serif", 7)
        Dim fontG As New Font("MS Sans Serif", 8)

        ' At least two entries are needed, so the shading divisor HistLen - lt below is at least
        ' 1.
        If HistLen < 2 Then Exit Sub
        GraphInb.Clear(PicInb.BackColor)
        PicH = PicInb.Height : PicW = PicInb.Width

        ' The x range covers only the tracked window of recent entries.
        If HistLen > TrackLength Then
            xmin = AllGenH(HistLen - TrackLength)
        Else
            xmin = 0
        End If
        xmax = AllGenH(HistLen)
        ymin = 0 ' Now plot on high F graph
        ' A maximum far above current values is trimmed so an early spike doesn't flatten the
        ' curves: above 3 times current max F it drops to 2 times, and above 5 times mean F it
        ' drops to 5 times.
        If MaxFplot > 3 * F_maxH(HistLen) Then MaxFplot = 2 * F_maxH(HistLen)
        If MaxFplot > 5 * F_mateselH(HistLen) Then MaxFplot = 5 * F_mateselH(HistLen)
        ' Rounded down to a tenth plus 0.1: MaxFplot = 0.234 gives ymax = 0.3, capped at 1 and
        ' replaced by 0.1 when nearly zero.
        ymax = 0.1 + Int(10 * MaxFplot) / 10
        If ymax > 1.0 Then ymax = 1.0
        If ymax < 0.00001 Then ymax = 0.1
        delY = ymax - ymin
        delX = xmax - xmin
        ' The margins (15% left, 20% below, 10% right, 30% above) leave room for tick labels, axis
        ' names and the legend.
        Call PicScale(xmin - 0.15 * delX, ymin - 0.2 * delY, xmax + 0.1 * delX, ymax + 0.3 * delY)
        GraphInb.DrawLine(myPenGr, PicX(xmin) - 4, PicY(ymin), PicX(xmin) - 2, PicY(ymin))
        GraphInb.DrawLine(myPenGr, PicX(xmin) - 4, PicY((3 * ymin + ymax) / 4), PicX(xmin) - 2, PicY((3 * ymin + ymax) / 4))
        GraphInb.DrawLine(myPenGr, PicX(xmin) - 4, PicY((ymin + ymax) / 2), PicX(xmin) - 2, PicY((ymin + ymax) / 2))
        GraphInb.DrawLine(myPenGr, PicX(xmin) - 4, PicY((ymin + 3 * ymax) / 4), PicX(xmin) - 2, PicY((ymin + 3 * ymax) / 4))
        GraphInb.DrawLine(myPenGr, PicX(xmin) - 4, PicY(ymax), PicX(xmin) - 2, PicY(ymax))
        GraphInb.DrawString(strN(4, ymax), fontF, myBrushBlack, PicX(xmin - 0.15 * delX), PicY(ymax) - 6)
        GraphInb.DrawString(strN(4, (ymin + 3 * ymax) / 4), fontF, myBrushBlack, PicX(xmin - 0.15 * delX), PicY((ymin + 3 * ymax) / 4) - 6)
        GraphInb.DrawString(strN(4, (ymin + ymax) / 2), fontF, myBrushBlack, PicX(xmin - 0.15 * delX), PicY((ymin + ymax) / 2) - 6)
        GraphInb.DrawString(strN(4, (3 * ymin + ymax) / 4), fontF, myBrushBlack, PicX(xmin - 0.15 * delX), PicY((3 * ymin + ymax) / 4) - 6)
        GraphInb.DrawString(strN(4, ymin), fontF, myBrushBlack, PicX(xmin - 0.15 * delX), PicY(ymin) - 6)
        GraphInb.DrawString("F", fontG, myBrushBlack, PicX(xmin) - 20, (PicY(ymin) + PicY(ymax)) / 2 - 25)
        GraphInb.DrawLine(myPenGr, PicX(xmin), PicY(ymin - 0.02 * delY), PicX(xmin), PicY(ymin))
        GraphInb.DrawLine(myPenGr, PicX((3 * xmin + xmax) / 4), PicY(ymin - 0.02 * delY), PicX((3 * xmin + xmax) / 4), PicY(ymin))
        GraphInb.DrawLine(myPenGr, PicX((xmin + xmax) / 2), PicY(ymin - 0.02 * delY), PicX((xmin + xmax) / 2), PicY(ymin))
        GraphInb.DrawLine(myPenGr, PicX((xmin + 3 * xmax) / 4), PicY(ymin - 0.02 * delY), PicX((xmin + 3 * xmax) / 4), PicY(ymin))
        GraphInb.DrawLine(myPenGr, PicX(xmax), PicY(ymin - 0.02 * delY), PicX(xmax), PicY(ymin))
        GraphInb.DrawString(strN(5, xmin), fontF, myBrushBlack, PicX(xmin) - 14, PicY(ymin) + 6)
        GraphInb.DrawString(strN(5, xmax), fontF, myBrushBlack, PicX(xmax) - 14, PicY(ymin) + 6)
        GraphInb.DrawString("Generation", fontF, myBrushBlack, (PicX(xmin) + PicX(xmax)) / 2 - 25, PicY(ymin) + 10)
        lt = HistLen - TrackLength
        If lt < 1 Then lt = 1
        ' Shade index runs from 0 on the oldest segment to 255 on the newest; with HistLen = 50
        ' and lt = 1, i = 25 gives 255*24/49, about 125.
        For i = lt To HistLen
            GraphInb.DrawLine(myPenGonW((255 * (i - lt)) / (HistLen - lt)), PicX(AllGenH(i - 1)), PicY(F_maxH(i - 1)), PicX(AllGenH(i)), PicY(F_maxH(i)))
            GraphInb.DrawLine(myPenRonW((255 * (i - lt)) / (HistLen - lt)), PicX(AllGenH(i - 1)), PicY(F_mateselH(i - 1)), PicX(AllGenH(i)), PicY(F_mateselH(i)))
        Next
        GraphInb.DrawLine(myPenLG, PicX(xmin), PicY(F_Threshold), PicX(xmax), PicY(F_Threshold))
        GraphInb.FillRectangle(myBrushW, PicX(xmin + 0.03 * delX), PicY(ymax), 55, 24)
        GraphInb.DrawRectangle(myPenB, PicX(xmin + 0.03 * delX), PicY(ymax), 55, 24)
        GraphInb.DrawString("Fmax = " + strN(4, F_maxH(HistLen)), fontF, myBrushG, PicX(xmin + 0.03 * delX), PicY(ymax))
        GraphInb.DrawString("Fbar   = " + strN(4, F_mateselH(HistLen)), fontF, myBrushR, PicX(xmin + 0.03 * delX), PicY(ymax) + 12)
        ' xlegend, yLegend
        GraphInb.FillRectangle(myBrushW, 0, 0, PicW, PicY(ymax) - 12)
        ' The band above the plot is painted white first to hide any line that ran past ymax, then
        ' the title goes on top.
        GraphInb.DrawString("Progeny Inbreeding, F", fontG, myBrushBlack, 0.3 * PicW, 0.05 * PicH)
        GraphInb.DrawRectangle(myPenB, PicX(xmin) - 2, PicY(ymax) - 12, PicX(xmax) - PicX(xmin) + 14, PicY(ymin) - PicY(ymax) + 12)
        ' frame
        Using g As Graphics = PicInb.CreateGraphics()
            g.DrawImage(BitmapInb, 0, 0)
        End Using
        fontF.Dispose() : fontG.Dispose()
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Draws the frontier in coancestry (x) against progeny index (y) space: axes with rounded
    ''' ticks, grey rays every 10 degrees, the curve, the raw points, the target ray or coancestry
    ''' limit, and the recent trail of the current solution.
    ''' </summary>
    Public Sub PlotFrontier()
        Dim i, lt As Integer
        Dim xmax, xmin, delX, ymax, ymin, delY As Single
        Dim fontG As New Font("MS Sans Serif", 8)
        GraphFront.Clear(PicFront.BackColor)
        PicH = PicFront.Height : PicW = PicFront.Width
        ' The end points are fixed at 0 and 89.9 degrees; Get_Coords relies on Degree(1) = 0 to
        ' find a bracketing point for any positive angle.
        Degree(1) = 0
        Degree(FPn) = 89.9
        xAx0 = xAxF(1)
        xG0 = xG_F(1)
        xAx90 = xAxF(FPn)
        xG90 = xG_F(FPn)
        ' The 0 degree end must have both the larger coancestry and the larger index, or the angle
        ' formulas break down.
        If xAx90 >= xAx0 Or xG90 >= xG0 Then
            MsgBox("Frontier point bounds error")
            Exit Sub
        End If
        ' ***** Map out Frontier
        Dim delxAx0, delxG0, xAxPoint, xGpoint, Xchk, Ychk, WDFchk, ymax2 As Single
        Dim xmin2, xmax2, ymin2 As Single
        Dim xAxd, xGd, Xstart, Ystart As Single
        delxAx0 = xAx0 - xAx90
        delxG0 = xG0 - xG90
        Call PicScale(xAx90 - 0.15 * delxAx0, xG90 - 0.12 * delxG0, xAx0 + 0.05 * delxAx0, xG0 + 0.05 * delxG0)
        xmin = xAx90
        xmax = xAx0
        ymin = xG90
        ymax = xG0
        delY = ymax - ymin
        delX = xmax - xmin

        ' Tick rounding: i steps down from 10^5 to the first power of ten at which ymin and a
        ' point 20% up the range floor to different values, then both are floored to it. For ymin
        ' = 0.123 and range 0.05 (so 0.133), 10^-1 gives 0.1 for both and 10^-2 gives 0.12 and
        ' 0.13; 0.12 lies below the data, so ymin becomes 0.13.
        ymin2 = ymin + 0.2 * delY
        i = 5
        Do While 10 ^ (i) * Int(ymin / 10 ^ i) = 10 ^ (i) * Int(ymin2 / 10 ^ i) And i > -5
            i = i - 1
        Loop
        ymin2 = (10 ^ (i)) * Int(ymin2 / 10 ^ i)
        ymin = (10 ^ (i)) * Int(ymin / 10 ^ i)
        If ymin < xG90 Then ymin = ymin2

        xmin2 = xmin + 0.2 * delX
        i = 5
        Do While 10 ^ (i) * Int(xmin / 10 ^ i) = 10 ^ (i) * Int(xmin2 / 10 ^ i) And i > -5
            i = i - 1
        Loop
        xmin2 = (10 ^ (i)) * Int(xmin2 / 10 ^ i)
        xmin = (10 ^ (i)) * Int(xmin / 10 ^ i)
        If xmin < xAx90 Then xmin = xmin2

        ' The top is rounded up to the chosen step; if that passes xG0, the value 20% below is
        ' used instead, so the top tick stays inside the data.
        ymax2 = ymax - 0.2 * delY
        If ymax = 1.0 Then ymax2 = 1
        i = 5
        Do While 10 ^ (i) * Int(ymax / 10 ^ i) = 10 ^ (i) * Int(ymax2 / 10 ^ i) And i > -5
            i = i - 1
        Loop
        If Math.Abs(ymax - (10 ^ (i)) * Int(ymax / 10 ^ i)) > 10 ^ -6 Then ymax = (10 ^ (i)) * Int(ymax / 10 ^ i) + 10 ^ (i)
        If Math.Abs(ymax2 - (10 ^ (i)) * Int(ymax2 / 10 ^ i)) > 10 ^ -6 Then ymax2 = (10 ^ (i)) * Int(ymax2 / 10 ^ i) + 10 ^ (i)
        If ymax > xG0 Then ymax = ymax2

        ' The right end is floored to a step found the same way against the point 20% to the left.
        xmax2 = xmax - 0.2 * delX
        i = 5
        Do While 10 ^ i * Int(xmax / 10 ^ i) = 10 ^ i * Int(xmax2 / 10 ^ i) And i > -5
            i = i - 1
        Loop
        xmax2 = 10 ^ i * Int(xmax2 / 10 ^ i)
        xmax = 10 ^ i * Int(xmax / 10 ^ i)
        If xmax > xAx0 Then xmax = xmax2

        ' Equal ends would give a zero tick spread, so they are pushed one unit apart.
        If ymin = ymax Then ymin = ymax - 1 : ymax = ymax + 1
        If xmin = xmax Then xmin = xmax - 1 : xmax = xmax + 1
        delY = ymax - ymin
        delX = xmax - xmin
        ' These now hold the raw data bounds: the y axis ticks sit at xAx90 and the x axis ticks
        ' at xG90.
        xmax2 = xAx90
        xmin2 = xAx0
        ymin2 = xG90
        ymax2 = xG0
        GraphFront.DrawLine(myPenGr, PicX(xmax2 - 0.02 * delX), PicY(ymin), PicX(xmax2), PicY(ymin))
        GraphFront.DrawLine(myPenGr, PicX(xmax2 - 0.02 * delX), PicY((3 * ymin + ymax) / 4), PicX(xmax2), PicY((3 * ymin + ymax) / 4))
        GraphFront.DrawLine(myPenGr, PicX(xmax2 - 0.02 * delX), PicY((ymin + ymax) / 2), PicX(xmax2), PicY((ymin + ymax) / 2))
        GraphFront.DrawLine(myPenGr, PicX(xmax2 - 0.02 * delX), PicY((ymin + 3 * ymax) / 4), PicX(xmax2), PicY((ymin + 3 * ymax) / 4))
        GraphFront.DrawLine(myPenGr, PicX(xmax2 - 0.02 * delX), PicY(ymax), PicX(xmax2), PicY(ymax))
        GraphFront.DrawString(strN(4, ymax), fontG, myBrushBlack, PicX(xmax2 - 0.12 * delX), PicY(ymax) - 6)
        GraphFront.DrawString(strN(4, (ymin + 3 * ymax) / 4), fontG, myBrushBlack, PicX(xmax2 - 0.12 * delX), PicY((ymin + 3 * ymax) / 4) - 6)
        GraphFront.DrawString(strN(4, (ymin + ymax) / 2), fontG, myBrushBlack, PicX(xmax2 - 0.12 * delX), PicY((ymin + ymax) / 2) - 6)
        GraphFront.DrawString(strN(4, (3 * ymin + ymax) / 4), fontG, myBrushBlack, PicX(xmax2 - 0.12 * delX), PicY((3 * ymin + ymax) / 4) - 6)
        GraphFront.DrawString(strN(4, ymin), fontG, myBrushBlack, PicX(xmax2 - 0.12 * delX), PicY(ymin) - 6)
        GraphFront.DrawString("Progeny", fontG, myBrushBlack, PicX(xmax2) - 50, (PicY(ymin) + PicY(ymax)) / 2 - 45)
        GraphFront.DrawString("Index", fontG, myBrushBlack, PicX(xmax2) - 45, (PicY(ymin) + PicY(ymax)) / 2 - 30)
        GraphFront.DrawLine(myPenGr, PicX(xmin), PicY(ymin2 - 0.02 * delY), PicX(xmin), PicY(ymin2))
        GraphFront.DrawLine(myPenGr, PicX((3 * xmin + xmax) / 4), PicY(ymin2 - 0.02 * delY), PicX((3 * xmin + xmax) / 4), PicY(ymin2))
        GraphFront.DrawLine(myPenGr, PicX((xmin + xmax) / 2), PicY(ymin2 - 0.02 * delY), PicX((xmin + xmax) / 2), PicY(ymin2))
        GraphFront.DrawLine(myPenGr, PicX((xmin + 3 * xmax) / 4), PicY(ymin2 - 0.02 * delY), PicX((xmin + 3 * xmax) / 4), PicY(ymin2))
        GraphFront.DrawLine(myPenGr, PicX(xmax), PicY(ymin2 - 0.02 * delY), PicX(xmax), PicY(ymin2))
        GraphFront.DrawString(strN(5, xmin), fontG, myBrushBlack, PicX(xmin) - 18, PicY(ymin2) + 10)
        GraphFront.DrawString(strN(5, (3 * xmin + xmax) / 4), fontG, myBrushBlack, PicX((3 * xmin + xmax) / 4) - 18, PicY(ymin2) + 10)
        GraphFront.DrawString(strN(5, (xmin + xmax) / 2), fontG, myBrushBlack, PicX((xmin + xmax) / 2) - 18, PicY(ymin2) + 10)
        GraphFront.DrawString(strN(5, (xmin + 3 * xmax) / 4), fontG, myBrushBlack, PicX((xmin + 3 * xmax) / 4) - 18, PicY(ymin2) + 10)
        GraphFront.DrawString(strN(5, xmax), fontG, myBrushBlack, PicX(xmax) - 18, PicY(ymin2) + 10)
        GraphFront.DrawString("Parental Coancestry", fontG, myBrushBlack, (PicX(xmax2) + PicX(xAx0)) / 2 - 40, PicY(ymin2) + 22)

        Ystart = xG_F(FPn \ 2) : Xstart = xAxF(FPn \ 2)
        xAxd = Xstart + 0.04 * (Xstart - xAx0)
        xGd = Ystart + 0.04 * (Ystart - xG90)

        ' Angle of each inner point seen from the corner (xAx0, xG90), with both axes scaled to
        ' 0..1: a point with scaled distances 0.5 and 0.5 is at 45 degrees, a point at xAx0 is at
        ' 0 and one at xG90 at 90.
        For i = 2 To FPn - 1
            Degree(i) = Atan((xAx0 - xAxF(i)) / (xAx0 - xAx90) / ((xG_F(i) - xG90) / (xG0 - xG90))) / DegToRad
        Next i
        For i = 10 To 80 Step 10
            Call Get_Coords(i, Xchk, Ychk, WDFchk, 1)
            GraphFront.DrawLine(myPenLG, PicX(xAx0), PicY(xG90), PicX(Xchk), PicY(Ychk))
        Next
        GraphFront.DrawRectangle(myPenBlack2, PicX(xAx90), PicY(xG0), PicX(xAx0) - PicX(xAx90), PicY(xG90) - PicY(xG0))
        xAxPoint = xAx0 : xGpoint = xG0
        ' The curve is 46 segments, every 2 degrees from the 0 degree end; at 90 Get_Coords
        ' returns the last point, since 89.9 is the largest point angle.
        For i = 0 To 90 Step 2
            Call Get_Coords(i, Xchk, Ychk, WDFchk, 0)
            GraphFront.DrawLine(myPenBlack2, PicX(xAxPoint), PicY(xGpoint), PicX(Xchk), PicY(Ychk))
            xAxPoint = Xchk
            xGpoint = Ychk
        Next

        For i = 1 To FPn
            GraphFront.DrawEllipse(myPenR2, PicX(xAxF(i)) - 1, PicY(xG_F(i)) - 1, 2, 2)
        Next
        ' Types 3 and up draw the target ray from the corner; the pen differs on either side of 45
        ' degrees.
        If IndexType > 2 Then ' draw in target degrees line
            Call Get_Coords(TargetDegrees, Xchk, Ychk, WDFchk, 1)
            If TargetDegrees <= 45 Then
                GraphFront.DrawLine(myPenG3, PicX(xAx0), PicY(xG90), PicX(Xchk), PicY(Ychk))
            Else
                GraphFront.DrawLine(myPenM3, PicX(xAx0), PicY(xG90), PicX(Xchk), PicY(Ychk))
            End If
        ElseIf IndexType > 0 Then ' draw in hard constraing on xAx
            Dim yLimit As Single
            yLimit = xG0
            ' Types 1 and 2 draw a vertical line at the coancestry limit up to the frontier,
            ' interpolated between the first point under the limit and the point before it; points
            ' at 0.08 and 0.07 with index 10 and 9 give 9.5 for a limit of 0.075.
            For i = 2 To FPn - 1
                If xAxF(i) < xAx2Limit Then yLimit = xG_F(i) + (xG_F(i - 1) - xG_F(i)) * (xAxF(i) - xAx2Limit) / (xAxF(i) - xAxF(i - 1)) : Exit For
            Next
            GraphFront.DrawLine(myPenG3, PicX(xAx2Limit), PicY(xG90), PicX(xAx2Limit), PicY(yLimit))
        End If

        ' Add NRM temp historical lines
        If xAxNow > 0 Then
            lt = HistLen - TrackLength
            If lt < 1 Then lt = 1
            For i = lt To HistLen
                If xAxH(i - 1) > 0 And xAxH(i) > 0 Then GraphFront.DrawLine(myPenRonW((255 * (i - lt)) / (HistLen - lt)), PicX(xAxH(i - 1)), PicY(xG_H(i - 1)), PicX(xAxH(i)), PicY(xG_H(i)))
            Next
            lt = 8
            ' Circle and cross of radius 8 pixels mark the current solution.
            GraphFront.DrawEllipse(myPenB2, PicX(xAxNow) - lt, PicY(xG_Now) - lt, lt + lt, lt + lt)
            GraphFront.DrawLine(myPenB, PicX(xAxNow) - lt, PicY(xG_Now), PicX(xAxNow) + lt, PicY(xG_Now))
            GraphFront.DrawLine(myPenB, PicX(xAxNow), PicY(xG_Now) - lt, PicX(xAxNow), PicY(xG_Now) + lt)

        End If

        Using g As Graphics = PicFront.CreateGraphics()
            g.DrawImage(BitmapFront, 0, 0)
        End Using
        fontG.Dispose()
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Finds the frontier point at a given angle from the corner (xAx0, xG90) and, when the last
    ''' argument is 1, the WDF value there. It brackets the angle between two known points,
    ''' interpolates the scaled radius linearly in angle, and places the point at that radius along
    ''' the ray. The untyped parameters are passed as Object.
    ''' </summary>
    Public Sub Get_Coords(ByVal TestDegree, ByRef TestxAx, ByRef TestxG, ByRef TestWDF, ByVal TestWDFswitch)
        ' Angles from just below 0 down to -45 (including the -0.00001 set for a zero target) give
        ' the 0 degree end; angles below -45 give the 90 degree end.
        If TestDegree <= 0 And TestDegree > -45 Then TestDegree = 0 : TestxAx = xAx0 : TestxG = xG0 : TestWDF = WDF(1) : Exit Sub
        If TestDegree < 0 And TestDegree < -45 Then TestDegree = 90 : TestxAx = xAx90 : TestxG = xG90 : TestWDF = WDF(FPn) : Exit Sub
        Dim l2, l3, ym2, cB, ym1, xAxAngle As Single
        Dim pM1, pM2, degree2, degree3, b As Single
        ym1 = -1
        ym2 = -1
        degree2 = 999
        degree3 = 999
        ' ym1 becomes the point with the largest angle not above TestDegree.
        For j = 1 To FPn
            If TestDegree - Degree(j) >= 0 And TestDegree - Degree(j) < degree2 Then degree2 = TestDegree - Degree(j) : ym1 = j
        Next j
        ' Past the last point there is nothing to bracket with, so the 90 degree end is returned.
        If Degree(FPn) = Degree(ym1) Then
            TestxAx = xAxF(FPn)
            TestxG = xG_F(FPn)
            TestWDF = WDF(FPn)
            Exit Sub
        End If
        ym2 = ym1 + 1

        ' Distances of the two bracketing points from the corner in 0..1 scaled units, blended by
        ' where TestDegree falls between their angles.
        l3 = Math.Sqrt(((xAx0 - xAxF(ym1)) / (xAx0 - xAx90)) ^ 2 + ((xG_F(ym1) - xG90) / (xG0 - xG90)) ^ 2)
        l2 = Math.Sqrt(((xAx0 - xAxF(ym2)) / (xAx0 - xAx90)) ^ 2 + ((xG_F(ym2) - xG90) / (xG0 - xG90)) ^ 2)
        cB = l3 + (l2 - l3) * (TestDegree - Degree(ym1)) / (Degree(ym2) - Degree(ym1))

        ' In scaled units the result is polar about the corner: coancestry distance cB*sin, and
        ' through the ray's slope below, index height cB*cos; b cancels from that slope.
        TestxAx = xAx0 + cB * Sin(TestDegree * DegToRad) * (xAx90 - xAx0)
        xAxAngle = TestDegree * DegToRad
        If TestDegree < 45 Then b = 1 / Math.Cos(xAxAngle) Else b = 1 / Math.Cos((90 - TestDegree) * DegToRad)
        pM1 = b * Math.Sin(xAxAngle)
        pM2 = b * Math.Cos(xAxAngle)
        ' degree2 and degree3 are reused here as the ray's slope and intercept through (xAx0,
        ' xG90).
        degree2 = (xG90 - (xG90 + (pM2 * (xG0 - xG90)))) / (xAx0 - (xAx0 - (pM1 * (xAx0 - xAx90))))
        degree3 = xG90 - degree2 * xAx0
        TestxG = degree3 + degree2 * TestxAx

        ' For a nearly vertical segment (scaled dx/dy under 0.125) the x value is taken from the
        ' segment at the found height, and for a nearly flat one (over 8) the height is taken from
        ' the segment at the found x, which keeps the point on the straight line between the two.
        If xG_F(ym1) - xG_F(ym2) > 0 Then
            If (xAxF(ym1) - xAxF(ym2)) / (xAx0 - xAx90) / ((xG_F(ym1) - xG_F(ym2)) / (xG0 - xG90)) < 0.125 Then TestxAx = xAxF(ym2) + ((xAxF(ym1) - xAxF(ym2)) * (TestxG - xG_F(ym2))) / (xG_F(ym1) - xG_F(ym2))
            If (xAxF(ym1) - xAxF(ym2)) / (xAx0 - xAx90) / ((xG_F(ym1) - xG_F(ym2)) / (xG0 - xG90)) > 8 Then TestxG = xG_F(ym1) + ((xG_F(ym2) - xG_F(ym1)) * (TestxAx - xAxF(ym1))) / (xAxF(ym2) - xAxF(ym1))
        End If
        ' Results are kept within the frontier's bounding box.
        If TestxAx < xAx90 Then TestxAx = xAx90
        If TestxG > xG0 Then TestxG = xG0
        If TestWDFswitch <> 1 Then Exit Sub             ' This is where it leaves unless TestWDFswitch=1
        b = 1.2 ' Now get WDF (Weighted Distance to Frontier)
        ' WDF is blended between the bracketing points by the fraction of tangents raised to 1.2;
        ' a fraction of 0.5 weights the upper point by about 0.435.
        degree3 = (Tan(TestDegree * DegToRad) - Tan(Degree(ym1) * DegToRad)) / (Tan(Degree(ym2) * DegToRad) - Tan(Degree(ym1) * DegToRad))
        TestWDF = WDF(ym1) + (degree3 ^ b) * (WDF(ym2) - WDF(ym1))
    End Sub

    Private Sub btRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRun.Click
        RunMateSel()
    End Sub

    Private Sub PicFront_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicFront.Paint
        ' Paint the bitmap to the control
        e.Graphics.DrawImage(BitmapFront, 0, 0)
    End Sub

    ''' <summary>
    ''' Removes the runtime-added labels and boxes from the highest index down, then hides the
    ''' convergence window.
    ''' </summary>
    Private Sub MateSel_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim i As Integer
        For i = nParas To 1 Step -1
            ParaLBArray.RemoveSpecificLabel(i)
            ParaTBarray.RemoveSpecificTextBox(i)
        Next
        Converge.Hide()
    End Sub

    ''' <summary>
    ''' After a sent update, further clicks only beep until the library replies "updatedok"; invalid
    ''' entries leave the flag and files unchanged.
    ''' </summary>
    Private Sub btUpDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btUpDate.Click
        If DontUpdate = True Then
            Beep()
        Else
            If Not UpdateMSparas() Then Exit Sub
            UpdateMS()
            DontUpdate = True
        End If
    End Sub
    ''' <summary>
    ''' Re-reads only the settings that may change during a run; grouping, matings and the frontier
    ''' counts keep their start values.
    ''' </summary>
    Public Function UpdateMSparas() As Boolean
        Try
            IndexType = cbIndexType.SelectedIndex
            MinNewGens = CType(ParaTBarray.GetText(17), Integer) ' MinNewGens
            AbsMinNewGens = CType(ParaTBarray.GetText(18), Integer) ' AbsMinNewGens
            MaxNewGens = CType(ParaTBarray.GetText(19), Integer) ' MaxNewGens
            WeightOnxAx2 = CType(ParaTBarray.GetText(1), Single)
            xAx2Limit = CType(ParaTBarray.GetText(2), Single)
            TargetDegrees = CType(ParaTBarray.GetText(3), Single)
            ' Same floor as in RunMateSel: anything under 1e-5 becomes -0.00001.
            If TargetDegrees < 0.00001 Then TargetDegrees = -0.00001
            WeightOnF = CType(ParaTBarray.GetText(4), Single)
            F_Threshold = CType(ParaTBarray.GetText(5), Single)
            WeightOnF_T = CType(ParaTBarray.GetText(6), Single)
            ConvergePercentTarget = CType(ParaTBarray.GetText(15), Single)
            NoChangePercent = CType(ParaTBarray.GetText(16), Single)
        Catch exc As Exception
            MsgBox("Invalid entry")
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Writes one value per line followed by its label, in a fixed order the reader depends on, and
    ''' then creates GUIflag. Paths are relative to the working directory set by the worker.
    ''' </summary>
    Public Sub UpdateMS()
        FileOpen(1, "Update.txt", OpenMode.Output, OpenAccess.Write)
        PrintLine(1, IndexType, " IndexType")
        PrintLine(1, WeightOnxAx2, " WeightOnxAx2")
        PrintLine(1, xAx2Limit, " xAx2Limit")
        PrintLine(1, TargetDegrees, " TargetDegrees")
        PrintLine(1, WeightOnF, " WeightOnF")
        PrintLine(1, F_Threshold, " F_Threshold")
        PrintLine(1, WeightOnF_T, " WeightOnF_T")
        PrintLine(1, ConvergePercentTarget, " ConvergePercentTarget")
        PrintLine(1, NoChangePercent, " NoChangePercent")
        PrintLine(1, MinNewGens, " MinNewGens")
        PrintLine(1, AbsMinNewGens, " AbsMinNewGens")
        PrintLine(1, MaxNewGens, " MaxNewGens")
        PrintLine(1, PrintNow, " PrintNow")
        PrintLine(1, StopNow, " StopNow")
        PrintLine(1, 0, " Do Histograms?")

        FileClose(1)
        ' PrintNow and StopNow are one-shot requests, cleared once written.
        PrintNow = 0
        StopNow = 0
        Application.DoEvents()
        ' The empty flag file is created only after Update.txt has been closed, so it marks a
        ' complete settings file.
        FileOpen(1, "GUIflag", OpenMode.Output, OpenAccess.Write)
        FileClose(1)
    End Sub
    ''' <summary>
    ''' Reveals parameters 7, 8 and 10 to 19, hidden at load.
    ''' </summary>
    Public Sub ShowMore()
        Dim i As Integer
        For i = 7 To 8
            ParaLBArray.Visible(i, True)
            ParaTBarray.Visible(i, True)
        Next
        For i = 10 To nParas
            ParaLBArray.Visible(i, True)
            ParaTBarray.Visible(i, True)
        Next
        btShowMore.Visible = False
    End Sub
    Private Sub btStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btStop.Click
        ' A paused run is resumed first; the one-second wait gives the callback's 100 ms pause
        ' loop time to exit.
        If btPause.Text = "Resume" Then
            PauseNow = 0
            btPause.Text = "Pause"
            Thread.Sleep(1000)
        End If
        StopNow = 1
        ' Before the frontier is done only the flag is set; GetConsoleLine then turns it into a
        ' pending stop.
        If FrontierDone Then
            UpdateMS()
        End If
    End Sub

    ''' <summary>
    ''' The reply "printedok" makes GetConsoleLine call MatingList(1), which opens the list in
    ''' Notepad.
    ''' </summary>
    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        If FrontierDone Then
            PrintNow = 1
            UpdateMS()
        Else
            MsgBox("You can only print results after the Frontier has been completed and the main run started")
        End If
    End Sub

    ''' <summary>
    ''' Only sets the flag; the pause takes effect at the next callback, which then waits in
    ''' GetConsoleLine.
    ''' </summary>
    Private Sub btPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPause.Click
        If btPause.Text = "Pause" Then
            PauseNow = 1
            btPause.Text = "Resume"
        Else
            PauseNow = 0
            btPause.Text = "Pause"
        End If
    End Sub

    ''' <summary>
    ''' Sends the same stop as btStop, without resuming a pause, then hides both windows.
    ''' </summary>
    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        StopNow = 1
        If FrontierDone Then
            UpdateMS()
        End If
        CloseConverge = True
        Converge.Hide()
        Me.Hide()
    End Sub

    Private Sub PicInb_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicInb.Paint
        ' Paint the bitmap to the control
        e.Graphics.DrawImage(BitmapInb, 0, 0)
    End Sub


    ''' <summary>
    ''' Joins all console lines, trailing spaces trimmed, with CRLF and puts them on the clipboard.
    ''' </summary>
    Private Sub btCopyConsole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCopyConsole.Click
        HoldStr = ""
        Dim i As Integer
        For i = 0 To lbConsole.Items.Count - 1
            HoldStr = HoldStr + RTrim(lbConsole.Items(i)) + vbCrLf
        Next i
        Clipboard.SetDataObject(HoldStr)
    End Sub

    Private Sub btShowMore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btShowMore.Click
        ShowMore()
    End Sub

    ''' <summary>
    ''' If a run was ever started, its worker thread is aborted when the form closes.
    ''' </summary>
    Private Sub MateSel_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If FortranThread IsNot Nothing Then FortranThread.Abort()
    End Sub

End Class
End Namespace
