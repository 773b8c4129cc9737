' Computes the coancestry of two pedigree members, picked by index or by name, as half of their
' numerator relationship element. NRMelement gets that element by recursing through the sire and
' dam of the higher-numbered member. When both indexes are no higher than mem, it switches to
' Coan_mem, which stores each result in a packed triangular array. MemUseLostFocus sets mem and
' fills that array with an unknown flag. The shells counter is shared by both recursions and is
' reset for each calculation. Once it passes ShellsMax, further calls return zero.
Namespace Pedigree
Public Class PedCoan
    ''' <summary>
    ''' shells counts calls to NRMelement and Coan_mem during the current calculation, and ShellsMax
    ''' is the cap checked against it.
    ''' </summary>
    Dim shells, ShellsMax, ShellWarning As Integer

    ''' <summary>
    ''' xnumrelmatHold holds the upper triangle of an mem by mem matrix, packed row by row from
    ''' element 1, and mem is how many leading individuals are cached.
    ''' </summary>
    Private xnumrelmatHold() As Single, mem As Integer

#Region " Recursive calculation of coancestry "
    Private Sub cmdCalc_Click(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles cmdCalc.Click
        ' Identify coancestry and associated probabilities for a given pair

        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Coan_result.Text = "Coancestry: "
        Calls.Text = ""

        ' This prevents infinite loops in deep pedigrees
        ShellsMax = 100000000
        shells = 0
        Dim X As Single
        ' For a parent numbered below its offspring, where the other parent is unrelated and
        ' neither is inbred, the element is 0.5 * (1 + 0) = 0.5, so X = 0.25.
        X = 0.5 * NRMelement(CInt(Val(txtIndex1.Text)), CInt(Val(txtIndex2.Text)))
        Calls.Text = Str(shells)
        ' Branches cut off by the cap add zero instead of non-negative terms, so X can come out
        ' too low.
        If shells > ShellsMax Then MsgBox("Recursion limit reached, result is not reliable !", MsgBoxStyle.Exclamation, "Deep pedigree ...")
        Coan_result.Text = "Coancestry:  " & PedGlob.strN(8, X)
        If chkAppend.Checked Then
            ' Each calculation appends one comma-delimited line to Coan.txt in the current
            ' directory.
            FileOpen(1, "Coan.txt", OpenMode.Append)
            WriteLine(1, txtName1.Text, txtName2.Text, X)
            FileClose(1)
        End If
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub


    ' Updated from Fortran code ReldMat (in WinBugs 1.4)
    Function NRMelement(ByRef i As Integer, ByRef j As Integer) As Single

        shells = shells + 1

        ' Index 0 stands for an unknown parent and adds nothing to the sum.
        If i = 0 Or j = 0 Or shells > ShellsMax Then
            NRMelement = 0
        ElseIf i <= mem And j <= mem Then
            NRMelement = Coan_mem(i, j)
        ElseIf i = j Then
            ' The diagonal is 1 plus the inbreeding coefficient, which is half the relationship
            ' between the member's own parents.
            NRMelement = 1 + 0.5 * NRMelement(seqsire(i), seqdam(i))
        ElseIf i < j Then
            ' Only the parents of the higher index are expanded, which relies on parents being
            ' numbered before their offspring.
            NRMelement = 0.5 * (NRMelement(i, seqsire(j)) + NRMelement(i, seqdam(j)))
        ElseIf j < i Then
            NRMelement = 0.5 * (NRMelement(j, seqsire(i)) + NRMelement(j, seqdam(i)))
        End If

        Exit Function

    End Function

    ' Updated from Fortran code ReldMat (in WinBugs 1.4)
    Function Coan_mem(ByRef i As Integer, ByRef j As Integer) As Single

        shells = shells + 1

        If i = 0 Or j = 0 Or shells > ShellsMax Then
            Coan_mem = 0
            Exit Function
        End If

        Dim ij As Integer

        ' a is an array set up to form a triangular half-matrix
        ' First: index for pair i,j
        If i < j Then
            ' With mem = 3, the pairs (1,1), (1,3), (2,2), (2,3) and (3,3) map to positions 1, 3,
            ' 4, 5 and 6, so ij runs from 1 to mem*(mem+1)/2.
            ij = Int(0.5 + (i - 1) * (mem - i / 2.0F)) + j
            ' The expression is zero when ij equals the exact form i*(2*mem-i+1)/2 - mem + j. Any
            ' nonzero integer counts as True, so a message appears only if the rounding above
            ' gives another position.
            If i * (2 * mem - i + 1) - 2 * (ij + mem - j) Then
                MsgBox(Str(i * (2 * mem - i + 1) - 2 * (ij + mem - j)))
            End If
        Else
            ' The matrix is symmetric, so the roles of i and j are swapped; this branch also
            ' serves i = j.
            ij = Int(0.5 + (j - 1) * (mem - j / 2.0F)) + i
        End If

        ' The flag -9 marks an entry not yet computed, because real values are never negative.
        If xnumrelmatHold(ij) > -1 Then
            Coan_mem = xnumrelmatHold(ij)
        Else
            Coan_mem = 0

            ' Binary tree
            ' value has not yet been calculated ... once only
            If i = j Then
                Coan_mem = 1 + 0.5 * Coan_mem(seqsire(i), seqdam(i))
            ElseIf i < j Then
                Coan_mem = 0.5 * (Coan_mem(i, seqsire(j)) + Coan_mem(i, seqdam(j)))
            ElseIf j < i Then
                Coan_mem = 0.5 * (Coan_mem(j, seqsire(i)) + Coan_mem(j, seqdam(i)))
            End If

            ' Past the recursion limit the value is built from zeros, so it is not kept.
            If shells <= ShellsMax Then xnumrelmatHold(ij) = Coan_mem

        End If

        Exit Function

    End Function
#End Region

    Private Sub cmdClose_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles cmdClose.Click

        Coan_result.Text = "Coancestry: "
        ' Shrinks the cache to a single element.
        ReDim xnumrelmatHold(0)
        Me.Hide()

    End Sub

    Private Sub cmdView_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles cmdView.Click
        Dim newProcess As New System.Diagnostics.Process()
        newProcess.StartInfo.CreateNoWindow = False
        ' With shell execution off, FileName is started directly as a program, with Coan.txt as
        ' its argument.
        newProcess.StartInfo.UseShellExecute = False
        newProcess.StartInfo.FileName = "notepad.exe"
        newProcess.StartInfo.Arguments = "Coan.txt"
        newProcess.Start()
    End Sub

    ''' <summary>
    ''' Losing focus clears both selected pairs of index and name.
    ''' </summary>
    Private Sub PedCoan_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        txtIndex1.Text = ""
        txtIndex2.Text = ""
        txtName1.Text = ""
        txtName2.Text = ""
    End Sub

    Private Sub MemUse_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MemUse.LostFocus
        MemUseLostFocus()
    End Sub
    Friend Sub MemUseLostFocus()

        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Calls.Text = "Setting up memory ..."
        Application.DoEvents()

        ' Text that is not a number gives 0, which turns the cache off; the value is capped at
        ' nobs.
        mem = CInt(Val(MemUse.Text))
        If nobs < mem Then mem = nobs

        'a() is an array holding the A-matrix
        ReDim xnumrelmatHold(CInt(mem * (mem + 1) / 2))
        ' Fill array with unknown flag value -9
        Dim k As Integer
        For k = 1 To CInt(mem * (mem + 1) / 2)
            xnumrelmatHold(k) = -9
        Next
        xnumrelmatHold(0) = 0
        Calls.Text = ""
        Coan_result.Text = "Coancestry: "

        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
    Private Sub txtIndex1_LostFocus1(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtIndex1.LostFocus
        ' Get name with new index number

        If txtIndex1.Text = "" Then Exit Sub
        ' The index must lie between 1 and nobs before it is used to look up the name.
        If Val(txtIndex1.Text) > nobs Then
            MsgBox("Index value out of range", MsgBoxStyle.Exclamation, "Error")
            txtIndex1.Text = ""
            Exit Sub
        End If

        If Val(txtIndex1.Text) < 1 Then
            MsgBox("You must enter a number here")
            txtIndex1.Text = ""
            Exit Sub
        End If

        txtName1.Text = PedGlob.ID(CInt(Val(txtIndex1.Text)))

    End Sub

    Private Sub txtIndex2_LostFocus1(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtIndex2.LostFocus
        If txtIndex2.Text = "" Then Exit Sub

        If Val(txtIndex2.Text) > nobs Then
            MsgBox("Index value out of range", MsgBoxStyle.Exclamation, "Error")
            txtIndex2.Text = ""
            Exit Sub
        End If

        If Val(txtIndex2.Text) < 1 Then
            MsgBox("You must enter a number here")
            txtIndex2.Text = ""
            Exit Sub
        End If

        txtName2.Text = PedGlob.ID(CInt(Val(txtIndex2.Text)))

    End Sub

    Private Sub txtName1_LostFocus1(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtName1.LostFocus
        ' Find name -> index number
        Dim i As Integer

        ' Names match when they are equal after trimming and ignoring case, and the first match
        ' wins. An empty name exits after the first comparison without a message.
        For i = 1 To nobs
            If LCase(Trim(ID(i))) = LCase(Trim(txtName1.Text)) Then
                txtIndex1.Text = Str(i)
                Exit Sub
            End If
            If txtName1.Text = "" Then Exit Sub
        Next

        MsgBox("Sorry, cannot find '" & Trim(txtName1.Text) & "'", MsgBoxStyle.Exclamation, "Error")
        txtIndex1.Text = ""

    End Sub

    Private Sub txtName2_LostFocus1(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtName2.LostFocus
        Dim i As Integer

        ' This is the same lookup as for the first name, but it fills the second index.
        For i = 1 To nobs
            If LCase(Trim(ID(i))) = LCase(Trim(txtName2.Text)) Then
                txtIndex2.Text = Str(i)
                Exit Sub
            End If
            If txtName2.Text = "" Then Exit Sub
        Next

        MsgBox("Sorry, cannot find '" & Trim(txtName2.Text) & "'", MsgBoxStyle.Exclamation, "Error")
        txtIndex2.Text = ""

    End Sub
End Class
End Namespace
