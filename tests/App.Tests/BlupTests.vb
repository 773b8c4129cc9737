Imports Pedigree.PedGlob

''' <summary>
''' Inbreeding, BLUP and coancestry on the worked examples of the BLUP library's contract, through
''' the program's own menu commands and screens (the BLUP library is the stand-in in stubs/blupramf).
''' </summary>
Public Class BlupTests

    <Fact>
    Public Sub InbreedingCoefficientsFillTheInbreedingField()
        LoadTests.LoadPedigree("data/inbred.ped")
        AutoRefresh = True ' as the main form's Load sets it (off, a message box says nothing is shown)
        My.Forms.Pedigree.InbreedingCoefficientsToolStripMenuItem.PerformClick()

        Dim expected() As Double = {0, 0, 0, 0, 1 / 4, 1 / 4, 3 / 8, 1 / 4, 3 / 8, 7 / 16}
        For k As Integer = 1 To 10
            Assert.Equal(expected(k - 1), Val(Record(LoadTests.Seq(CStr(k)), InbField)), 5)
        Next
    End Sub

    ''' <summary>
    ''' Tools > Run BLUP analysis on Weight, heritability 0.5, with the covariable and fixed effect given.
    ''' </summary>
    Private Shared Sub RunBlup(ByVal covariable As Integer, Optional ByVal fixedEffect As Integer = 0)
        My.Forms.Pedigree.RunBLUPAnalysisToolStripMenuItem.PerformClick()
        TraitArray(LoadTests.Field("Weight") - 4).Checked = True
        If fixedEffect > 0 Then FixedArray(fixedEffect - 4).Checked = True
        CovarArray(covariable - 4).Checked = True
        My.Forms.PedBLUP.TextHeritability.Text = "0.5"
        My.Forms.PedBLUP.ViewOutput.Checked = False
        My.Forms.PedBLUP.ButOK.PerformClick()
    End Sub

    ''' <summary>
    ''' The fixed effect (one class) and the covariable (a constant -1.5, which must not stick to the
    ''' class text before it in blup.tmp) are absorbed by the mean, so the EBVs are those of the
    ''' worked example; animals 1 and 7 have no record.
    ''' </summary>
    <Fact>
    Public Sub BlupWithFixedEffectAndCovariableAddsTheEbvField()
        LoadTests.LoadPedigree("data/blup.ped")
        RunBlup(LoadTests.Field("Age"), LoadTests.Field("Herd"))

        Dim ebv As Integer = LoadTests.Field("EBV_Weight")
        Assert.Equal(NumFields, ebv)
        Dim expected() As Double = {17 / 29, -50 / 87, 37 / 58, -5 / 174, 8 / 29, 83 / 87, 107 / 174}
        For k As Integer = 1 To 7
            Assert.Equal(expected(k - 1), Val(Record(LoadTests.Seq(CStr(k)), ebv)), 5)
        Next
        Assert.Equal(0.25, Val(Record(LoadTests.Seq("6"), InbField)), 5)
        Assert.Equal(0.125, Val(Record(LoadTests.Seq("7"), InbField)), 5)
    End Sub

    ''' <summary>
    ''' Adding 1000 to the covariable moves only the mean: every EBV stays as it was.
    ''' </summary>
    <Fact>
    Public Sub BlupWithCovariableShiftedBy1000GivesTheSameEbvs()
        LoadTests.LoadPedigree("data/flock.ped")
        Dim score As Integer = LoadTests.Field("Score")
        For shift As Integer = 0 To 1000 Step 1000
            For i As Integer = 1 To nobs
                Record(i, score) = Str(Val(Record(i, score)) + shift)
            Next
            RunBlup(score)
        Next
        For i As Integer = 1 To nobs
            Assert.Equal(Val(Record(i, NumFields - 1)), Val(Record(i, NumFields)), 5)
        Next
    End Sub

    Private Shared Function Coancestry(ByVal coan As Pedigree.PedCoan, ByVal a As String, ByVal b As String) As Double
        coan.txtIndex1.Text = Str(LoadTests.Seq(a))
        coan.txtIndex2.Text = Str(LoadTests.Seq(b))
        coan.cmdCalc.PerformClick()
        Return Val(Mid(coan.Coan_result.Text, 12))
    End Function

    ''' <summary>
    ''' Full sibs of inbred full-sib parents (0.375) and an animal with itself ((1 + F) / 2), then
    ''' again after Close and opening the screen again.
    ''' </summary>
    <Fact>
    Public Sub CoancestryScreenCalculatesAgainAfterCloseAndReopen()
        LoadTests.LoadPedigree("data/inbred.ped")
        My.Forms.Pedigree.CoancestryToolStripMenuItem.PerformClick()
        Dim coan As Pedigree.PedCoan = My.Forms.PedCoan
        Assert.Equal(0.375, Coancestry(coan, "5", "6"), 5)
        Assert.Equal(23 / 32, Coancestry(coan, "10", "10"), 5)
        coan.cmdClose.PerformClick()
        My.Forms.Pedigree.CoancestryToolStripMenuItem.PerformClick()
        Assert.Equal(0.375, Coancestry(coan, "5", "6"), 5)
        coan.cmdClose.PerformClick()
    End Sub

    ''' <summary>
    ''' With the screen left open, the next file loaded gets its own values: 5 and 6 are full sibs
    ''' (0.375) in inbred.ped, but in blup.ped 5 is a half sib of both of 6's parents (0.125).
    ''' </summary>
    <Fact>
    Public Sub CoancestryScreenLeftOpenCalculatesForTheNextFileLoaded()
        LoadTests.LoadPedigree("data/inbred.ped")
        My.Forms.Pedigree.CoancestryToolStripMenuItem.PerformClick()
        Dim coan As Pedigree.PedCoan = My.Forms.PedCoan
        coan.cmdCalc.Focus() ' as a click on Calculate does; leaving Memory use sets the table up
        Assert.Equal(0.375, Coancestry(coan, "5", "6"), 5)
        LoadTests.LoadPedigree("data/blup.ped")
        Assert.Equal(0.125, Coancestry(coan, "5", "6"), 5)
        coan.cmdClose.PerformClick()
    End Sub

    ''' <summary>
    ''' A row taken from the middle of the dialog's check boxes or radio buttons renumbers the later
    ''' ones, so a box added next and the boxes before it each report their own row.
    ''' </summary>
    <Fact>
    Public Sub RowsKeepTheirPositionsWhenOneIsRemovedFromTheMiddle()
        Dim boxes As New Pedigree.ControlArray.CheckBoxArray(New System.Windows.Forms.GroupBox)
        Dim buttons As New Pedigree.ControlArray.RadioButtonArray(New System.Windows.Forms.GroupBox)
        For i As Integer = 1 To 3
            boxes.AddCheckBox(0, 0, 30, "Fixed")
            buttons.AddRadioButton(0, 0, 30, "Trait")
        Next
        boxes.RemoveSpecificCheckBox(2)
        buttons.RemoveSpecificRadioButton(2)
        boxes.AddCheckBox(0, 0, 30, "Fixed")
        buttons.AddRadioButton(0, 0, 30, "Trait")
        For i As Integer = 0 To 2
            Assert.Equal(i + 1, CInt(boxes(i).Tag))
            Assert.Equal(i + 1, CInt(buttons(i).Tag))
        Next
    End Sub
End Class
