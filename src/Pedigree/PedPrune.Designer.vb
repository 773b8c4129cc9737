Namespace Pedigree
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Partial Class PedPrune
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PedPrune))
        Me.cbIsolated = New System.Windows.Forms.CheckBox
        Me.cbUnInform = New System.Windows.Forms.CheckBox
        Me.cbRescue1 = New System.Windows.Forms.CheckBox
        Me.btPrune = New System.Windows.Forms.Button
        Me.btCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btSaveOpen = New System.Windows.Forms.Button
        Me.btSaveReturn = New System.Windows.Forms.Button
        Me.btNoSave = New System.Windows.Forms.Button
        Me.cbRescue2 = New System.Windows.Forms.CheckBox
        Me.lbResult = New System.Windows.Forms.Label
        Me.lbLabels = New System.Windows.Forms.Label
        Me.lbFile = New System.Windows.Forms.Label
        Me.cbGensBack = New System.Windows.Forms.CheckBox
        Me.tbNgensBack = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'cbIsolated
        '
        Me.cbIsolated.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbIsolated.Location = New System.Drawing.Point(26, 3)
        Me.cbIsolated.Name = "cbIsolated"
        Me.cbIsolated.Size = New System.Drawing.Size(400, 30)
        Me.cbIsolated.TabIndex = 0
        Me.cbIsolated.Text = "Prune isolated individuals who have no parents or offspring."
        Me.cbIsolated.UseVisualStyleBackColor = True
        '
        'cbUnInform
        '
        Me.cbUnInform.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbUnInform.Location = New System.Drawing.Point(26, 41)
        Me.cbUnInform.Name = "cbUnInform"
        Me.cbUnInform.Size = New System.Drawing.Size(400, 40)
        Me.cbUnInform.TabIndex = 0
        Me.cbUnInform.Text = "Iteratively prune individuals with 0 or 1 progeny and unknown or pruned parents."
        Me.cbUnInform.UseVisualStyleBackColor = True
        '
        'cbRescue1
        '
        Me.cbRescue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRescue1.Location = New System.Drawing.Point(26, 202)
        Me.cbRescue1.Name = "cbRescue1"
        Me.cbRescue1.Size = New System.Drawing.Size(400, 55)
        Me.cbRescue1.TabIndex = 1
        Me.cbRescue1.Text = "Rescue 1:  Do not prune any individual with a non-missing entry for any of the cu" & _
            "rrenly displayed data fields.  Character ""."" is read as missing."
        Me.cbRescue1.UseVisualStyleBackColor = True
        '
        'btPrune
        '
        Me.btPrune.Location = New System.Drawing.Point(333, 348)
        Me.btPrune.Name = "btPrune"
        Me.btPrune.Size = New System.Drawing.Size(80, 29)
        Me.btPrune.TabIndex = 2
        Me.btPrune.Text = "Prune"
        Me.btPrune.UseVisualStyleBackColor = True
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(244, 349)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(83, 28)
        Me.btCancel.TabIndex = 3
        Me.btCancel.Text = "Cancel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(43, 330)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(163, 47)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Note: Your current file will be unchanged.  Pruning results will be written to a " & _
            "new file"
        '
        'btSaveOpen
        '
        Me.btSaveOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btSaveOpen.Location = New System.Drawing.Point(121, 483)
        Me.btSaveOpen.Name = "btSaveOpen"
        Me.btSaveOpen.Size = New System.Drawing.Size(241, 29)
        Me.btSaveOpen.TabIndex = 6
        Me.btSaveOpen.Text = "Save the new file and open it"
        Me.btSaveOpen.UseVisualStyleBackColor = True
        '
        'btSaveReturn
        '
        Me.btSaveReturn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btSaveReturn.Location = New System.Drawing.Point(121, 523)
        Me.btSaveReturn.Name = "btSaveReturn"
        Me.btSaveReturn.Size = New System.Drawing.Size(241, 29)
        Me.btSaveReturn.TabIndex = 6
        Me.btSaveReturn.Text = "Save new file but return to current file"
        Me.btSaveReturn.UseVisualStyleBackColor = True
        '
        'btNoSave
        '
        Me.btNoSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNoSave.Location = New System.Drawing.Point(121, 562)
        Me.btNoSave.Name = "btNoSave"
        Me.btNoSave.Size = New System.Drawing.Size(241, 29)
        Me.btNoSave.TabIndex = 6
        Me.btNoSave.Text = "Do not save: Cancel operation"
        Me.btNoSave.UseVisualStyleBackColor = True
        '
        'cbRescue2
        '
        Me.cbRescue2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRescue2.Location = New System.Drawing.Point(26, 263)
        Me.cbRescue2.Name = "cbRescue2"
        Me.cbRescue2.Size = New System.Drawing.Size(400, 55)
        Me.cbRescue2.TabIndex = 1
        Me.cbRescue2.Text = "Rescue 2:  Do not prune the parents of unpruned individuals (This is a final sing" & _
            "le pass - not iterative!)."
        Me.cbRescue2.UseVisualStyleBackColor = True
        '
        'lbResult
        '
        Me.lbResult.AutoSize = True
        Me.lbResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbResult.Location = New System.Drawing.Point(211, 391)
        Me.lbResult.Name = "lbResult"
        Me.lbResult.Size = New System.Drawing.Size(39, 13)
        Me.lbResult.TabIndex = 5
        Me.lbResult.Text = "Label2"
        '
        'lbLabels
        '
        Me.lbLabels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLabels.Location = New System.Drawing.Point(43, 391)
        Me.lbLabels.Name = "lbLabels"
        Me.lbLabels.Size = New System.Drawing.Size(162, 79)
        Me.lbLabels.TabIndex = 5
        Me.lbLabels.Text = "Label2"
        '
        'lbFile
        '
        Me.lbFile.AutoSize = True
        Me.lbFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFile.Location = New System.Drawing.Point(43, 457)
        Me.lbFile.Name = "lbFile"
        Me.lbFile.Size = New System.Drawing.Size(39, 13)
        Me.lbFile.TabIndex = 5
        Me.lbFile.Text = "Label2"
        '
        'cbGensBack
        '
        Me.cbGensBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbGensBack.Location = New System.Drawing.Point(26, 87)
        Me.cbGensBack.Name = "cbGensBack"
        Me.cbGensBack.Size = New System.Drawing.Size(400, 109)
        Me.cbGensBack.TabIndex = 0
        Me.cbGensBack.Text = resources.GetString("cbGensBack.Text")
        Me.cbGensBack.UseVisualStyleBackColor = True
        '
        'tbNgensBack
        '
        Me.tbNgensBack.Location = New System.Drawing.Point(83, 174)
        Me.tbNgensBack.Name = "tbNgensBack"
        Me.tbNgensBack.Size = New System.Drawing.Size(41, 20)
        Me.tbNgensBack.TabIndex = 7
        Me.tbNgensBack.Text = "5"
        Me.tbNgensBack.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PedPrune
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 388)
        Me.Controls.Add(Me.tbNgensBack)
        Me.Controls.Add(Me.btNoSave)
        Me.Controls.Add(Me.btSaveReturn)
        Me.Controls.Add(Me.btSaveOpen)
        Me.Controls.Add(Me.lbFile)
        Me.Controls.Add(Me.lbResult)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.btPrune)
        Me.Controls.Add(Me.cbRescue2)
        Me.Controls.Add(Me.cbRescue1)
        Me.Controls.Add(Me.cbGensBack)
        Me.Controls.Add(Me.cbUnInform)
        Me.Controls.Add(Me.cbIsolated)
        Me.Controls.Add(Me.lbLabels)
        Me.Name = "PedPrune"
        Me.Text = "Prune individual from the pedigree"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbIsolated As System.Windows.Forms.CheckBox
    Friend WithEvents cbUnInform As System.Windows.Forms.CheckBox
    Friend WithEvents cbRescue1 As System.Windows.Forms.CheckBox
    Friend WithEvents btPrune As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btSaveOpen As System.Windows.Forms.Button
    Friend WithEvents btSaveReturn As System.Windows.Forms.Button
    Friend WithEvents btNoSave As System.Windows.Forms.Button
    Friend WithEvents cbRescue2 As System.Windows.Forms.CheckBox
    Friend WithEvents lbResult As System.Windows.Forms.Label
    Friend WithEvents lbLabels As System.Windows.Forms.Label
    Friend WithEvents lbFile As System.Windows.Forms.Label
    Friend WithEvents cbGensBack As System.Windows.Forms.CheckBox
    Friend WithEvents tbNgensBack As System.Windows.Forms.TextBox
End Class
End Namespace
