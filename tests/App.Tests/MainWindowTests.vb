Imports Pedigree.PedGlob

Public Class MainWindowTests

    ''' <summary>Sort left to right orders every tier, the tier of two (G2, G1) included, by a
    ''' numeric and by a text field.</summary>
    <Fact>
    Public Sub SortLeftToRightOrdersEachTierByTheShownField()
        LoadTests.LoadPedigree("data/flock.ped")
        For Each field As String In New String() {"Weight", "Breed"}
            FieldShown(1) = LoadTests.Field(field)
            ShellSort()
            For jh As Integer = 0 To posyMax
                For i As Integer = 1 To pxmax(jh)
                    Dim a As String = Record(occupant(i - 1, jh), FieldShown(1))
                    Dim b As String = Record(occupant(i, jh), FieldShown(1))
                    If field = "Weight" Then Assert.True(Val(a) <= Val(b), field & " " & a & " " & b)
                    If field = "Breed" Then Assert.True(String.CompareOrdinal(a, b) <= 0, field & " " & a & " " & b)
                    Assert.Equal(i, posx(occupant(i, jh)))
                Next
            Next
        Next
    End Sub

    ''' <summary>B1 is the sire of C1 and the dam of C2: it counts once among the 5 fathers and
    ''' once among the 4 mothers. The largest full-sib family, K1 K2 K3, is named by its parents
    ''' although the key of K4 (A3, dam unknown) follows it.</summary>
    <Fact>
    Public Sub StatisticsAndLoadReportCountParentsAndNameTheLargestFullSibFamily()
        LoadTests.LoadPedigree("data/flock.ped")
        Assert.Contains("  Maximum FS family size    =  3, for family: A1  A2", MyDataIn.ActivityBox.Items.Cast(Of String)())

        Statistics()
        Dim stats As Pedigree.PedStats = System.Windows.Forms.Application.OpenForms.OfType(Of Pedigree.PedStats)().First()
        Dim lines As List(Of String) = stats.lbStats.Items.Cast(Of String)().ToList()
        stats.Close()
        Assert.Contains(lines, Function(s) s.StartsWith("Total number of fathers") AndAlso s.Split(vbTab)(2) = " 5")
        Assert.Contains(lines, Function(s) s.StartsWith("Total number of mothers") AndAlso s.Split(vbTab)(2) = " 4")
        Assert.Contains(lines, Function(s) s.StartsWith("Total number of bisexuals") AndAlso s.EndsWith(" 1"))
    End Sub

    ''' <summary>The sequential ID files hold each animal's index and its parents' indices, then
    ''' the ID and the other fields.</summary>
    <Fact>
    Public Sub SavedSequentialIDFilesHoldIndicesIDsAndFields()
        LoadTests.LoadPedigree("data/flock.ped")
        Dim form As New Pedigree.Pedigree()
        form.FileDump(0)
        form.FileDump(1)

        Dim txt() As String = File.ReadAllLines(Path.Combine(MyPath, "data/flock_SEQ.ped"))
        Assert.Equal(nobs + 1, txt.Length)
        Assert.Equal("SeqID" & vbTab & "SeqSire" & vbTab & "SeqDam" & vbTab & "ID" & vbTab & "Weight" & vbTab & "Score" & vbTab & "Breed" & vbTab & "Inbreeding", txt(0))
        Assert.Contains(" 11" & vbTab & " 5" & vbTab & " 10" & vbTab & "G2" & vbTab & "70" & vbTab & "2.0" & vbTab & "Alpha" & vbTab & "0", txt)
        Dim csv() As String = File.ReadAllLines(Path.Combine(MyPath, "data/flock_SEQ.csv"))
        Assert.Equal("SeqID, SeqSire, SeqDam, ID, Weight, Score, Breed, Inbreeding", csv(0))
        Assert.Contains(" 11,  5,  10, G2, 70, 2.0, Alpha, 0", csv)
    End Sub

    ''' <summary>The ancestors of C1, optimised (reload), drop X1 and X2: tiers, notes and the
    ''' hidden B1 move with their animals to the new numbers.</summary>
    <Fact>
    Public Sub OptimisedPartPedigreeKeepsTiersAndNotesWithTheirAnimals()
        LoadTests.LoadPedigree("data/tiers.ped")
        HoldingNow = False
        Displaymode = "Ancestors"
        Proband = LoadTests.Seq("C1")
        PartPedigree()
        CheckTests.CloseMessageBoxes(AddressOf reload)

        Assert.Equal(5, nobs)
        For i As Integer = 1 To nobs
            Assert.Equal(CInt(Record(i, LoadTests.Field("TierInfo"))), TierCrit(i))
            Assert.Equal(Record(i, LoadTests.Field("SireNote")), SireNote(i))
            Assert.Equal(Record(i, LoadTests.Field("DamNote")) <> ".", ShowDamNote(i))
            Assert.Equal(CInt(Record(i, LoadTests.Field("ShowMe"))), HoldShowMe(i))
        Next
    End Sub
End Class
