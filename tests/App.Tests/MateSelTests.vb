Imports System.Threading
Imports System.Windows.Forms
Imports Pedigree
Imports Pedigree.PedGlob

Public Class MateSelTests

    ''' <summary>
    ''' Runs mate selection on the example through the screen's own Run, for 4 matings (or those
    ''' given) and 30 generations, and waits until the console says the run is completed;
    ''' whileShown runs then. The screen is closed, its working files deleted, and its console
    ''' lines returned.
    ''' </summary>
    Private Shared Function Run(ByVal trackConvergence As Boolean, Optional ByVal whileShown As Action = Nothing, Optional ByVal matings As String = "4") As String()
        LoadTests.LoadPedigree("sheep.ped")
        MyOpenFilePath = MyPath & Path.DirectorySeparatorChar ' the folder of OutMatingsDLL.txt
        Dim screen As New MateSel
        screen.Show()
        ParaTBarray.SetText(9, matings) ' Matings: 4 is fewer than the 5 candidate dams
        For Each i As Integer In {12, 13, 14, 17, 18, 19} ' frontier, convergence and maximum generations
            ParaTBarray.SetText(i, "30")
        Next
        screen.cbManualStop.Checked = False
        screen.cbTrackConvergence.Checked = trackConvergence
        screen.RunMateSel()
        Dim until As Date = Now.AddSeconds(60)
        Do Until screen.lbConsole.Items.Contains("MateSel run completed") Or Now > until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        If whileShown IsNot Nothing Then whileShown()
        CloseConverge = True
        screen.Close()
        For Each f As String In {"ConsoleLine.txt", "Update.txt"} ' the screen runs the library in the program's folder
            File.Delete(f)
        Next
        Return screen.lbConsole.Items.Cast(Of String).ToArray()
    End Function

    ''' <summary>
    ''' Mate selection on the example: the native library's frontier and search, stopped by the
    ''' screen at the maximum generations, then the screen's list of matings read back from
    ''' OutMatingsDLL.txt.
    ''' </summary>
    <Fact>
    Public Sub MateSelectionRunGivesLegalMatings()
        Assert.Contains("MateSel run completed", Run(False))

        Assert.Equal(4, Matings)
        Dim dams As New List(Of String)
        For i As Integer = 1 To Matings
            Assert.Contains(ID(MatingSire(i)), {"S5", "S6", "S7", "S8", "S9"})
            Assert.Contains(ID(MatingDam(i)), {"D9", "D10", "D11", "D12", "D13"})
            Assert.DoesNotContain(ID(MatingDam(i)), dams)
            dams.Add(ID(MatingDam(i)))
        Next
    End Sub

    ''' <summary>
    ''' Asked for more matings than there are candidate dams, the run makes one per dam and warns
    ''' on the screen's own thread, never as a box of the run's thread beside one of the screen's.
    ''' </summary>
    <Fact>
    Public Sub LowCandidatesWarningComesOnTheScreensThread()
        Dim console As String() = Nothing
        Dim boxOfTheRunThread As New List(Of Boolean)
        CheckTests.CloseMessageBoxes(Sub() console = Run(False, matings:="50"), Sub(box) boxOfTheRunThread.Add(box.InvokeRequired))
        Assert.Contains("MateSel run completed", console)
        Assert.Equal(5, Matings)
        Assert.Equal({False}, boxOfTheRunThread) ' one box, of the screen's thread
    End Sub

    ''' <summary>
    ''' With convergence tracked, the run shows the program's own convergence window (the one of
    ''' the screen's thread) and stops there once the maximum generations are met.
    ''' </summary>
    <Fact>
    Public Sub TrackedRunShowsTheConvergenceWindowAndStops()
        Dim shown As Boolean
        Assert.Contains("MateSel run completed", Run(True, Sub() shown = My.Forms.Converge.Visible))
        Assert.True(shown)
    End Sub

    ''' <summary>
    ''' A Grouping that is neither true nor false, or a parameter that is no number, stops Run with
    ''' a message, before the console is cleared for the run.
    ''' </summary>
    <Fact>
    Public Sub InvalidParameterStopsTheRun()
        LoadTests.LoadPedigree("sheep.ped")
        Dim screen As New MateSel
        screen.Show()
        For Each entry As String() In {New String() {"10", "maybe"}, New String() {"1", "ten"}} ' Grouping, Weight on xAx/2
            Dim old As String = ParaTBarray.GetText(CInt(entry(0)))
            ParaTBarray.SetText(CInt(entry(0)), entry(1))
            CheckTests.CloseMessageBoxes(AddressOf screen.RunMateSel)
            ParaTBarray.SetText(CInt(entry(0)), old)
        Next
        Dim console As String() = screen.lbConsole.Items.Cast(Of String).ToArray()
        screen.Close()
        Assert.Equal({"MateSel console"}, console)
    End Sub
End Class
