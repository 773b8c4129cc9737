Imports Pedigree.PedGlob

Public Class FindTests

    ''' <summary>
    ''' Runs the Find screen's own search on one field of the example pedigree (a range when upTo is
    ''' given) and returns the sorted IDs that it lists.
    ''' </summary>
    Private Shared Function Find(ByVal field As String, ByVal value As String, Optional ByVal upTo As String = Nothing,
                                 Optional ByVal part As Boolean = False, Optional ByVal matchCase As Boolean = False) As String()
        Using f As New Pedigree.PedFind
            f.FillBox()
            For i As Integer = 0 To f.clbFields.Items.Count - 1
                f.clbFields.SetItemChecked(i, FieldName(i + 1) = field)
            Next
            f.cbPartial.Checked = part
            f.cbMatchCase.Checked = matchCase
            If upTo Is Nothing Then
                f.tbFindSingle.Text = value
                f.SearchOne()
            Else
                f.tbFrom.Text = value
                f.tbTo.Text = upTo
                f.SearchRange()
            End If
            Dim ids As New List(Of String)
            For Each item As String In f.clbResults.Items
                ids.Add(item.Split(","c)(0))
            Next
            ids.Sort()
            Return ids.ToArray()
        End Using
    End Function

    <Fact>
    Public Sub SingleSearchFindsExactValuesZeroAndPartText()
        LoadTests.LoadPedigree("sheep.ped")

        Assert.Equal({"S1"}, Find("Weight", "62.5"))
        ' Twelve animals are not candidates: a search for 0 finds them all.
        Assert.Equal(12, Find("Cand", "0").Length)
        Assert.Equal({"D1", "D10", "D11", "D12", "D13"}, Find("ID", "d1", part:=True))
        Assert.Empty(Find("ID", "d1", part:=True, matchCase:=True))
    End Sub

    <Fact>
    Public Sub RangeSearchIncludesBothEnds()
        LoadTests.LoadPedigree("sheep.ped")

        ' Index 1.10 (S6), 1.15 (D13) and 1.20 (S1) lie in 1.1 to 1.2.
        Assert.Equal({"D13", "S1", "S6"}, Find("Index", "1.1", "1.2"))
    End Sub
End Class
