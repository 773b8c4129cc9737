Imports System.Threading
Imports System.Windows.Forms
Imports Pedigree
Imports Pedigree.PedGlob

Public Class MateSelTests

    ''' <summary>
    ''' Mate selection on the example through the screen's own run: the native library's frontier
    ''' and search, stopped by the screen at the maximum generations, then the screen's list of
    ''' matings read back from OutMatingsDLL.txt.
    ''' </summary>
    <Fact>
    Public Sub MateSelectionRunGivesLegalMatings()
        LoadTests.LoadPedigree("sheep.ped")
        MyOpenFilePath = MyPath & Path.DirectorySeparatorChar ' the folder of OutMatingsDLL.txt
        Dim screen As New MateSel
        screen.Show()
        ParaTBarray.SetText(9, "4") ' Matings: fewer than the 5 candidate dams
        For Each i As Integer In {12, 13, 14, 19} ' frontier and maximum generations
            ParaTBarray.SetText(i, "30")
        Next
        screen.cbManualStop.Checked = False
        screen.RunMateSel()
        Dim until As Date = Now.AddSeconds(60)
        Do Until screen.lbConsole.Items.Contains("MateSel run completed") Or Now > until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Assert.Contains("MateSel run completed", screen.lbConsole.Items.Cast(Of String))
        CloseConverge = True
        screen.Close()
        For Each f As String In {"ConsoleLine.txt", "Update.txt"} ' the screen runs the library in the program's folder
            File.Delete(f)
        Next

        Assert.Equal(4, Matings)
        Dim dams As New List(Of String)
        For i As Integer = 1 To Matings
            Assert.Contains(ID(MatingSire(i)), {"S5", "S6", "S7", "S8", "S9"})
            Assert.Contains(ID(MatingDam(i)), {"D9", "D10", "D11", "D12", "D13"})
            Assert.DoesNotContain(ID(MatingDam(i)), dams)
            dams.Add(ID(MatingDam(i)))
        Next
    End Sub
End Class
