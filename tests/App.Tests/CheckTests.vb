Imports System.Windows.Forms
Imports Pedigree.PedGlob

Public Class CheckTests

    ''' <summary>Runs action, closing each message box that it shows, after seen (if given) has seen it.</summary>
    Friend Shared Sub CloseMessageBoxes(ByVal action As Action, Optional ByVal seen As Action(Of Form) = Nothing)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                       If f.GetType().Name = "MessageBoxForm" Then
                                           If seen IsNot Nothing Then seen(f)
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DuplicateIdsAndBisexualParentsAreListed()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        LoadTests.LoadPedigree("data/dupbi.ped")

        Dim dup As String() = File.ReadAllLines("ID_err.txt")
        Assert.StartsWith("Duplicated ID's in ", dup(0))
        Assert.Equal(New String() {"A3"}, dup.Skip(1).ToArray())
        Dim bisex As String() = File.ReadAllLines("Bisex.txt")
        Assert.StartsWith("Bisexual individuals in ", bisex(0))
        Assert.Equal(New String() {"A3"}, bisex.Skip(1).ToArray())

        ' A clean file removes both lists left from the last load.
        LoadTests.LoadPedigree("sheep.ped")
        Assert.False(File.Exists("ID_err.txt"))
        Assert.False(File.Exists("Bisex.txt"))
    End Sub

    <Fact>
    Public Sub PedigreeLoopIsReportedAndLoadingStops()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        If File.Exists("Ped_err.txt") Then File.Delete("Ped_err.txt")
        ' The loader shows Ped_err.txt through notepad.exe: the stand-in in stubs/.
        Dim stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs"))
        Environment.SetEnvironmentVariable("PATH", stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
        CloseMessageBoxes(Sub() LoadTests.LoadPedigree("data/loop.ped"))

        Assert.Equal(0, nobs)
        Dim lines As String() = File.ReadAllLines("Ped_err.txt")
        Assert.StartsWith("Pedigree errors found", lines(0))
        ' A2 -> A4 -> A3 -> A2 is the loop; A5 hangs below it; A1 is placed.
        Dim listed = lines.Where(Function(l) l.StartsWith("Individual:")).Select(Function(l) l.Split(":"c)(2).Trim()).ToArray()
        Assert.Equal(New String() {"A2", "A3", "A4", "A5"}, listed)
    End Sub
End Class
