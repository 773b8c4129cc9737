Imports Pedigree.PedGlob

' The program's globals are shared, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class LoadTests

    ''' <summary>
    ''' Loads a pedigree file through the program's own ProcessPedFile, after the set-up that the
    ''' main form's Load does (without showing the form and its font-scale message).
    ''' </summary>
    Friend Shared Sub LoadPedigree(ByVal file As String)
        MyPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"
        MyOpenFilePath = MyPath
        OpenedFile = Path.Combine(MyPath, file)
        BitmapPed = New Bitmap(800, 600)
        BitmapPedCopy = New Bitmap(800, 600)
        GraphPed = Graphics.FromImage(BitmapPed)
        GraphPedCopy = Graphics.FromImage(BitmapPedCopy)
        PicH = 600
        PicW = 800
        AutoRefresh = False
        ProcessPedFile(0)
    End Sub

    Friend Shared Function Seq(ByVal name As String) As Integer
        Return Array.IndexOf(ID, name, 1)
    End Function

    Friend Shared Function Field(ByVal name As String) As Integer
        Return Array.IndexOf(FieldName, name, 1)
    End Function

    <Fact>
    Public Sub ExamplePedigreeLoadsWithParentsProgenyAndTiers()
        LoadPedigree("sheep.ped")

        Assert.Equal(22, nobs)
        Dim s5 As Integer = Seq("S5")
        Assert.Equal(Seq("S3"), seqsire(s5))
        Assert.Equal(Seq("D6"), seqdam(s5))
        Assert.Equal(0, seqsire(Seq("S1")))

        ' S3's progeny list holds S5, S7 and D10.
        Dim s3 As Integer = Seq("S3")
        Dim kids As New List(Of String)
        For k As Integer = 0 To nprog(s3) - 1
            kids.Add(ID(progeny(progpoint(s3) + k)))
        Next
        kids.Sort()
        Assert.Equal(New String() {"D10", "S5", "S7"}, kids.ToArray())

        For i As Integer = 1 To nobs
            If seqsire(i) = 0 And seqdam(i) = 0 Then
                Assert.Equal(0, posy(i))
            Else
                If seqsire(i) > 0 Then Assert.True(posy(i) > posy(seqsire(i)), ID(i))
                If seqdam(i) > 0 Then Assert.True(posy(i) > posy(seqdam(i)), ID(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Blank lines, in the middle and at the end, are skipped. An empty file is refused with a
    ''' message and leaves the next file to load as usual.
    ''' </summary>
    <Fact>
    Public Sub BlankLinesAreSkippedAndAnEmptyFileIsRefused()
        CheckTests.CloseMessageBoxes(Sub() LoadPedigree("data/blanks.csv"))
        Assert.Equal(3, nobs)
        Assert.Equal(Seq("A1"), seqsire(Seq("A3")))
        CheckTests.CloseMessageBoxes(Sub() LoadPedigree("data/empty.ped"))
        Assert.Equal(0, nobs)
        LoadPedigree("data/blanks.csv")
        Assert.Equal(3, nobs)
    End Sub
End Class
