Option Strict Off
Option Explicit On
Namespace Pedigree
Public Class Converge
    Inherits System.Windows.Forms.Form


    ' This form is used to manage convergence detection and communicate with the user

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ' These variables store the past history of the fitness, adjusting to exclude history before the most-recent
    ' change of solution
    Private Asymptote_npoints As Integer
    Private Asymptote_npointer As Integer
    Private Asymptote_maxpoints As Integer
    Private nTrackJumps As Integer
    Private GenerationPointer() As Integer
    Private Asymptote_data(,) As Single

    Private Asymptote As Single ' The estimated final value (asymptote)
    Private Krate As Single
    Private ExpBender As Single

    Private Bitmap1 As Bitmap, Graphics1 As Graphics
    Private PicH As Integer, PicW As Integer
    Private Xtop As Single, Xbot As Single, Ytop As Single, Ybot As Single
    Private Xdiff As Single, Ydiff As Single
    Private Diff_X As Single, Max_X As Single, Min_X As Single
    Private Diff_Y As Single, Max_Y As Single, Min_Y As Single

    Private myPenW As New System.Drawing.Pen(Color.White)
    Private myPenR As New System.Drawing.Pen(Color.Red)
    Private myPenG As New System.Drawing.Pen(Color.Green, 2)
    Private myBrushW As New SolidBrush(Color.White)
    Private myBrushR As New SolidBrush(Color.Red)
    Private myBrushG As New SolidBrush(Color.Green)
    Private myBrushB As New SolidBrush(Color.Blue)
    Private myBrushY As New SolidBrush(Color.Orange)
    Private myBrushDB As New SolidBrush(Color.FromArgb(0, 0, 128))

    Public Sub KeepOpen()
        ' This keeps the convergence window open until the main program closes it,
        ' by polling a global boolean

        Do
            ' This blocks the calling thread and checks once a second, so closing can lag by up to
            ' a second.
            If PedGlob.CloseConverge Then
                Exit Do
            End If
            System.Threading.Thread.Sleep(1000)
        Loop

    End Sub

    Private Sub Converge_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Const MaxPoints = 5000

        nTrackJumps = 8 ' Track jumps back this many types of solutions (whether at a generation greater
        ' than 1)
        Asymptote_maxpoints = MaxPoints
        ' Row 1 holds the fitness gain and row 2 the generation. Column 0 holds the baseline
        ' fitness, and columns 1 to MaxPoints form the ring.
        ReDim Asymptote_data(2, Asymptote_maxpoints)
        ReDim GenerationPointer(nTrackJumps)

        ' Drawing goes to this off-screen bitmap. Paint copies it back so the plot survives
        ' repaints.
        Bitmap1 = New Bitmap(Pic1.Width, Pic1.Height, Pic1.CreateGraphics)
        Graphics1 = Graphics.FromImage(Bitmap1)

        tbPcConvTarget.Text = PedGlob.ParaTBarray.GetText(15)
        tbPcSinceTarget.Text = PedGlob.ParaTBarray.GetText(16)
        tbNoChGensTarget.Text = PedGlob.ParaTBarray.GetText(17)
        tbAbsMinGens.Text = PedGlob.ParaTBarray.GetText(18)
        tbMaxGens.Text = PedGlob.ParaTBarray.GetText(19)

        PicH = Pic1.Height
        PicW = Pic1.Width

    End Sub

    Public Sub Calc(ByVal Generation As Integer, ByVal fitness As Single, ByVal BetterSolution As Boolean, ByRef PercentConverged As Single, ByVal LastSolutionChanged As Integer) 'Collects information to enable convergence detection & prediction
#Region "Calc"
        Dim i As Integer, TempPointer As Integer

        If Generation = 1 Then
            Asymptote_data(1, 0) = fitness
            Asymptote_npoints = 1
            Asymptote_npointer = 1
            Asymptote_data(1, 1) = 0 ' Fitness (subtracted from generation 0, so it's 0)
            Asymptote_data(2, 1) = 0 ' Generation
            ReDim GenerationPointer(nTrackJumps)
            GenerationPointer(1) = Generation
            tbPcConv.Text = 0
            Min_X = 0
            Min_Y = 0
            Max_X = 0
            Max_Y = -1.0E+29
            cbMaxGensMet.Checked = False
            cbMinNoChangeMet.Checked = False
            cbPcSinceMet.Checked = False
            cbAbsMinGensMet.Checked = False
            cbPcConvMet.Checked = False
            Exit Sub
        End If

        ' A baseline of -999 is replaced by the first fitness seen after generation 1.
        If System.Math.Abs(Asymptote_data(1, 0) - -999) < 0.000001 Then
            Asymptote_data(1, 0) = fitness
        End If

        ' Save the last element of the Generation pointer (locates the generation at which the last
        ' jump solution was found
        TempPointer = GenerationPointer(nTrackJumps)
        ' Move all of the previous changes with differing solutions down the array
        For i = nTrackJumps To 2 Step -1
            GenerationPointer(i) = GenerationPointer(i - 1)
        Next i
        GenerationPointer(1) = Generation
        ' GenerationPointer holds the generations of the last nTrackJumps calls, newest at index
        ' 1. A point is recorded only once the oldest slot is filled, and the fit uses only points
        ' from that oldest generation on.
        If GenerationPointer(nTrackJumps) > 0 Then
            If Asymptote_npoints < Asymptote_maxpoints Then
                Asymptote_npoints = Asymptote_npoints + 1
            End If
            Asymptote_npointer = Asymptote_npointer + 1
            ' The points form a ring of Asymptote_maxpoints slots starting at 1. Slot 0 holds the
            ' baseline fitness and is never written here.
            If Asymptote_npointer > Asymptote_maxpoints Then
                Asymptote_npointer = Asymptote_npointer - Asymptote_maxpoints
            End If
            ' Fitness is stored as a gain over the generation-1 baseline: a baseline of 10 and a
            ' fitness of 13 store 3.
            Asymptote_data(1, Asymptote_npointer) = fitness - Asymptote_data(1, 0)
            Asymptote_data(2, Asymptote_npointer) = Generation
            If Asymptote_npoints > 2 Then
                PredictOptimum(GenerationPointer(nTrackJumps))
                ' This is the percent of the predicted gain reached so far. A baseline of 10, a
                ' fitness of 13 and an asymptote of 4 give 75.
                PercentConverged = 100 * (fitness - Asymptote_data(1, 0)) / Asymptote
                tbPcConv.Text = strN(7, PercentConverged)
                DrawGraph(Generation, LastSolutionChanged)
            End If
            ' This point has already been used for this call's fit and graph. For a solution that
            ' is not better, the count, the write position and the generation history are rolled
            ' back so the next call overwrites it, and only better solutions stay in the history.
            If Not BetterSolution Then
                If Asymptote_npoints < Asymptote_maxpoints Then
                    Asymptote_npoints = Asymptote_npoints - 1
                End If
                Asymptote_npointer = Asymptote_npointer - 1
                For i = 1 To nTrackJumps - 1
                    GenerationPointer(i) = GenerationPointer(i + 1)
                Next i
                GenerationPointer(nTrackJumps) = TempPointer
            End If
        End If
#End Region
    End Sub

    Public Sub PredictOptimum(ByVal FromGen As Integer)
#Region "PredictOptimum"
        ' This section uses a simple least-squares approach to determine the 
        ' Asymptote (fitness value of the ultimate solution) based on the 
        ' achieved fitness as a function of generation.

        Dim i As Integer, Jumps As Integer
        Dim NewK As Single
        Dim Sqerror As Single
        Dim StepSize As Single
        Dim Fittemp As Single
        Dim PrevSqerror As Single

        ' The goal of this procedure is to minimize the squared error function:
        '    Err = Sigma[ (FT(i-fit0) - (Ymax-fit0)*(1-Exp(-k * IT^Kbender)) )^2 ]
        '     where: FT(i) = fitness at generation i,
        '      and: (Ymax-fit0) is the converged portion of the fitness, namely (YMax - fit0), where YMax is what
        '       fitness will converge to in the limit of large generation, and fit0 is the fitness at Generation 0
        '      and: sigma[f] refers to adding the quantity f for all values of the index (T), which will be done for
        '       all generations from the last jump (where fitness got worse) to the present.
        '      and: k is the Kfactor (rate parameter) from the non-linear fit, controlling the rate of convergence
        '      and: Kbender is the exponential factor used to correct for non-linearity in the logarithmic plot of
        '       error versus generation
        NewK = -10 * System.Math.Log(0.5) / 1000 ' Typical convergence rate
        Krate = 0
        StepSize = 1
        ExpBender = 0.5 ' Most convergence curves are steep at first then taper off
        ' Track the minimum of the squared error function (what we are minimizing)
        Sqerror = 1.0E+29
        PrevSqerror = Sqerror + 1
        ' The Krate and Asymptote left after the 50th pass are the ones used, whether or not that
        ' pass had the lowest error.
        For Jumps = 1 To 50 ' This code improves an estimate of the asymptote
            ' When the error rose on the last step, the step reverses and shrinks to a quarter, so
            ' the rate search closes in on a minimum. The first pass never reverses because the
            ' error starts at 1E+29.
            If Sqerror > PrevSqerror Then StepSize = -StepSize / 4
            PrevSqerror = Sqerror
            Krate = Krate + NewK * StepSize
            If Krate < 0.001 Then Krate = 0.001
            ' Asymptote is not fitted on its own. For each trial rate it is solved so the curve
            ' passes exactly through the newest point. For a newest gain of 3 at generation 100
            ' and a rate of 0.00693, 1 - Exp(-0.0693) is about 0.067, so the asymptote is about
            ' 44.8.
            Asymptote = Asymptote_data(1, Asymptote_npointer) / (1.0# - System.Math.Exp(-Krate * (Asymptote_data(2, Asymptote_npointer)) ^ ExpBender))
            ' Noting that the (first data) fitness zero is at Generation zero, sum the squared error
            ' over subsequent generations
            Sqerror = 0

            For i = 1 To Asymptote_npoints
                If Asymptote_data(2, i) >= FromGen Then
                    Fittemp = Asymptote * (1.0# - System.Math.Exp(-Krate * (Asymptote_data(2, i)) ^ ExpBender))
                    Sqerror = Sqerror + (Fittemp - (Asymptote_data(1, i))) ^ 2
                End If
            Next i
        Next Jumps
#End Region
    End Sub

    'Takes data from Calc and determines if we are converged
    Public Sub ConvergeTest(ByVal Generation As Integer, ByVal LastSolutionChanged As Integer, ByVal PercentConverged As Single, ByRef Converged As Integer)
#Region "ConvergeTest"
        Dim AbsMinGensTarget As Integer, NoChGensTarget As Integer, NoChGensAchieved As Integer
        Dim PcConvTarget As Single
        Dim PcSinceTarget As Single, PcSinceScaledTarget As Single, PcSinceAchieved As Single

        ' This procedure determines whether we've reached convergence, based on information provided by the user
        ' via the Parameters form (Targets for pc converged, # generations since a better solution was found, 
        ' maximum number of generations).  The results of these tests are displayed on the screen via the Converge 
        ' form, and if all tests are satisfied according to the "cbAlone" checkbox settings, then we are Converged (Converged=1)
        PcConvTarget = Val(tbPcConvTarget.Text)
        AbsMinGensTarget = Val(tbAbsMinGens.Text)
        PcSinceTarget = Val(tbPcSinceTarget.Text)
        NoChGensTarget = Val(tbNoChGensTarget.Text)
        NoChGensAchieved = Generation - LastSolutionChanged
        ' Generation 150 with the last change at 100 gives 50. A LastSolutionChanged of zero makes
        ' this ratio and the scaled target non-finite.
        PcSinceAchieved = 100 * NoChGensAchieved / LastSolutionChanged
        tbPcSince.Text = strN(6, PcSinceAchieved)
        tbNoChGens.Text = Str(NoChGensAchieved)
        ' An earlier last change needs a larger percent. A target of 20 with 1000 maximum
        ' generations and a last change at 250 scales by Sqrt(4) to 40.
        PcSinceScaledTarget = PcSinceTarget * Math.Sqrt(Val(tbMaxGens.Text) / LastSolutionChanged) ' % change should be less unforgiving, for later solutions
        If PcSinceScaledTarget > 100 Then
            tbPcSinceScaledTarget.Text = Str(Int(PcSinceScaledTarget + 0.5))
        Else
            tbPcSinceScaledTarget.Text = strN(4, PcSinceScaledTarget)
        End If
        tbGeneration.Text = Str(Generation)
        ' Lets the updated text boxes repaint before the tests run.
        System.Windows.Forms.Application.DoEvents()

        ' Do the 5 tests => Is convergence criteria met for this test? 
        ' And, set the checkboxes appropriately for the user to see and understand how & whether we've converged
        If Generation >= Val(tbMaxGens.Text) Then
            cbMaxGensMet.Checked = True
        Else
            cbMaxGensMet.Checked = False
        End If
        If Generation - LastSolutionChanged >= NoChGensTarget Then
            cbMinNoChangeMet.Checked = True
        Else
            cbMinNoChangeMet.Checked = False
        End If
        ' This matches comparing PcSinceAchieved with the scaled target.
        If (Generation - LastSolutionChanged) / LastSolutionChanged >= 0.01 * PcSinceScaledTarget Then
            cbPcSinceMet.Checked = True
        Else
            cbPcSinceMet.Checked = False
        End If
        If Generation >= AbsMinGensTarget Then
            cbAbsMinGensMet.Checked = True
        Else
            cbAbsMinGensMet.Checked = False
        End If
        If PercentConverged >= PcConvTarget Then
            cbPcConvMet.Checked = True
        Else
            cbPcConvMet.Checked = False
        End If

        ' Finally, do the tests and set Converged accordingly
        Converged = 0
        ' Maximum generations stops the run only while its Alone box is ticked. The designer ticks
        ' it by default.
        If cbMaxGensAlone.Checked And cbMaxGensMet.Checked Then Converged = 1
        If cbMinNoChangeAlone.Checked And cbMinNoChangeMet.Checked Then Converged = 1
        If cbPcSinceAlone.Checked And cbPcSinceMet.Checked Then Converged = 1
        If cbPcConvAlone.Checked And cbPcConvMet.Checked Then Converged = 1
        ' Apart from the single tests enabled by the Alone boxes, convergence also holds when
        ' no-change, percent-since and percent-converged are all met together.
        If cbMinNoChangeMet.Checked And cbPcSinceMet.Checked And cbPcConvMet.Checked Then Converged = 1
        ' Below the absolute minimum generations nothing converges, and that includes the
        ' maximum-generations test.
        If Not cbAbsMinGensMet.Checked Then Converged = 0
#End Region
    End Sub

    Public Sub ClearGraph()
        Graphics1.Clear(Color.FromArgb(0, 0, 128))
        Pic1.CreateGraphics.DrawImage(Bitmap1, 0, 0)
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Public Sub DrawGraph(ByVal Generation As Integer, ByVal LastSolutionChanged As Integer)
        ' This does the main part of the Work on this form, displaying the graph of fitness vs generation
#Region "DrawGraph"
        Dim i As Integer, k As Integer, n As Integer, y As Integer, PX As Integer, PY As Integer, PLogInc As Integer

        ' Clear the prior screen
        Graphics1.Clear(Color.FromArgb(0, 0, 128))

        ' Generation and LastSolutionChanged both zero mean a run has not started.
        If Generation = 0 And LastSolutionChanged = 0 Then  'Indicates we haven't started, but waiting
            Graphics1.DrawString("Edit convergence parameters before running ...", New Font("Verdana", 8), myBrushW, PicW / 2 - 120, PicH / 2)
            Pic1.CreateGraphics.DrawImage(Bitmap1, 0, 0)
            Return
        End If
        ' Nothing is plotted while the newest gain over the baseline is essentially zero.
        If Asymptote_data(1, Asymptote_npointer) < 0.0000001 Then
            If Generation = Val(tbMaxGens.Text) Then
                Graphics1.DrawString("No more convergence", New Font("Verdana", 8), myBrushW, PicW / 2 - 70, PicH / 2)
            End If
            Pic1.CreateGraphics.DrawImage(Bitmap1, 0, 0)
            Return ' No more convergence
        End If
        ' The top grows to 110% of the asymptote when the asymptote passes it. It shrinks only
        ' once the asymptote drops below 80% of the top. With a top of 110, an asymptote of 90
        ' keeps the top and 85 resets it to 93.5.
        If Asymptote > Max_Y Then Max_Y = 1.1 * Asymptote
        If Asymptote < 0.8 * Max_Y Then Max_Y = 1.1 * Asymptote
        If Max_X = 0 Then Max_X = 1
        If Max_Y = 0 Then Max_Y = 1
        ' The x axis extends to 120% of the generation only when the generation passes it, so the
        ' axis rescales in steps.
        If Generation > Max_X Then Max_X = Int(1.2 * Generation)
        Diff_X = Max_X - Min_X
        Diff_Y = Max_Y - Min_Y
        ' Margins of 25% on the left and bottom leave room for the axis labels.
        PicScale(Min_X - 0.25 * Diff_X, Min_Y - 0.25 * Diff_Y, Max_X + 0.05 * Diff_X, Max_Y + 0.1 * Diff_Y)
        Graphics1.DrawLine(myPenW, PicX(Min_X) - 5, PicY(Min_Y), PicX(Generation), PicY(Min_Y))
        Graphics1.DrawLine(myPenW, PicX(Min_X) - 5, PicY(Asymptote), PicX(Min_X), PicY(Asymptote))
        Graphics1.DrawLine(myPenW, PicX(Generation), PicY(Min_Y) + 5, PicX(Generation), PicY(Min_Y))
        Using fontV As New Font("Verdana", 8)
            Graphics1.DrawString(strN(5, Min_X), fontV, myBrushW, PicX(Min_X) - 18, PicY(Min_Y) + 8)
            Graphics1.DrawString(Generation, fontV, myBrushW, PicX(Generation) - 10, PicY(Min_Y) + 8)
            Graphics1.DrawString("Generation", fontV, myBrushW, PicX(Min_X) + 100, PicY(Min_Y) + 15)
            Graphics1.DrawString(strN(5, Min_Y + Asymptote_data(1, 0)), fontV, myBrushW, PicX(Min_X) - 46, PicY(Min_Y) - 5)
            Graphics1.DrawString(strN(5, Asymptote + Asymptote_data(1, 0)), fontV, myBrushW, PicX(Min_X) - 46, PicY(Asymptote) - 5)
            Graphics1.DrawString("Fitness", fontV, myBrushW, PicX(Min_X) - 50, (PicY(Min_Y) + PicY(Max_Y)) / 2)
        End Using

        ' Plot the asymptotic value
        Graphics1.DrawLine(myPenG, PicX(0) + 2, PicY(Asymptote), PicX(Generation), PicY(Asymptote))

        ' Plot K-factor curve as a green line
        n = PicX(0.0#) : k = PicY(0.0#)
        ' The curve gets one segment every PLogInc generations: 1000 generations give a step of 3.
        PLogInc = Int(System.Math.Log10(Generation + 1))
        If PLogInc = 0 Then PLogInc = 1
        For i = 1 To Generation Step PLogInc
            PX = PicX(i) : y = PicY(Asymptote * (1.0# - System.Math.Exp(-Krate * (i) ^ ExpBender)))
            Graphics1.DrawLine(myPenG, n, k, PX, y)
            n = PX : k = y
        Next i

        'Plot the y-axis
        Graphics1.DrawLine(myPenW, PicX(Min_X), PicY(Min_Y) + 5, PicX(Min_X), PicY(Asymptote))

        ' Plot the actual data points
        For i = 1 To Asymptote_npoints
            PX = PicX(Asymptote_data(2, i)) : PY = PicY(Asymptote_data(1, i))
            ' Points inside the fit window are drawn red and larger. Older points are small white
            ' dots.
            If Asymptote_data(2, i) >= GenerationPointer(nTrackJumps) Then
                Graphics1.FillEllipse(myBrushR, PX - 2, PY - 2, 4, 4)
                If Asymptote_data(2, i) = LastSolutionChanged Then
                    Graphics1.DrawString(Asymptote_data(2, i), New Font("Verdana", 8), myBrushW, PX - 4, PY + 4)
                End If
            Else
                Graphics1.FillEllipse(myBrushW, PX - 1, PY - 1, 2, 2)
            End If
        Next i

        'Plot generation zero data point (Must not mask it with the previous loop by clearing the graphic
        PX = PicX(0.0#) : PY = PicY(0.0#)
        Graphics1.FillEllipse(myBrushR, PX - 2, PY - 2, 4, 4)
        Using g As Graphics = Pic1.CreateGraphics
            g.DrawImage(Bitmap1, 0, 0)
        End Using
        System.Windows.Forms.Application.DoEvents()
#End Region
    End Sub

    Private Sub PicScale(ByVal BL_X As Single, ByVal BL_Y As Single, ByVal TR_X As Single, ByVal TR_Y As Single)
        Xtop = TR_X : Xbot = BL_X : Xdiff = TR_X - BL_X
        ' The minimum spans keep PicX and PicY from dividing by zero.
        If Xdiff < 0.00001 Then Xdiff = 0.00001
        Ytop = TR_Y : Ydiff = TR_Y - BL_Y : If Ydiff < 0.00001 Then Ydiff = 0.00001
    End Sub

    Private Function PicX(ByVal Xin As Single) As Integer
        PicX = CInt(PicW * (Xin - Xbot) / Xdiff)
    End Function

    Private Function PicY(ByVal Yin As Single) As Integer
        ' Screen y runs downward, so Ytop maps to 0 and Ytop - Ydiff maps to PicH.
        PicY = CInt(PicH * (Ytop - Yin) / Ydiff)
    End Function

    ''' <summary>
    ''' Returns X right-aligned in exactly n characters, rounded to the digits that fit, with one
    ''' place kept for a minus sign. strN(5, 2.5) gives "  2.5". Values above 10^pow - 1 show "Big",
    ''' values below 1 - 10^pow show "Small", and any runtime error gives "?".
    ''' </summary>
    Public Function strN(ByRef n As Short, ByRef X As Single) As String ' returns string with n char
        On Error GoTo L0
        Dim t As String, k As Long, pow As Integer
        If X < 0 Then pow = n - 1 Else pow = n
        k = 0 : If X = 0 Then k = 0 Else k = Int(Math.Log(Math.Abs(X)) / Math.Log(10.0)) : If k < 0 Then k = -1
        If k > pow - 2 Then k = k - 1
        k = (10.0 ^ (pow - 2 - k))
        t = Mid(LTrim(Str(CSng(Int(0.5 + k * X) / k)) & Space(n)), 1, n)
        strN = Mid(Space(n) & RTrim(t), Len(RTrim(t)) + 1, n)
        If X > 10.0 ^ pow - 1 Then strN = Mid("Big" & Space(n), 1, n)
        If X < 1.0 - 10.0 ^ pow Then strN = Mid("Small" & Space(n), 1, n)
        Exit Function
L0:
999:    strN = Mid("?" & Space(n), 1, n) : Exit Function
    End Function

    Private Sub Pic1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pic1.Paint
        e.Graphics.DrawImage(Bitmap1, 0, 0)

    End Sub
End Class
End Namespace
