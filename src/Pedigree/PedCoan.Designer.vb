Namespace Pedigree
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PedCoan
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
        Me.txtIndex1 = New System.Windows.Forms.TextBox
        Me.txtIndex2 = New System.Windows.Forms.TextBox
        Me.txtName1 = New System.Windows.Forms.TextBox
        Me.txtName2 = New System.Windows.Forms.TextBox
        Me.cmdCalc = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Coan_result = New System.Windows.Forms.Label
        Me.chkAppend = New System.Windows.Forms.CheckBox
        Me.cmdView = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.MemUse = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.LblRecursions = New System.Windows.Forms.Label
        Me.Calls = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtIndex1
        '
        Me.txtIndex1.Location = New System.Drawing.Point(81, 20)
        Me.txtIndex1.Name = "txtIndex1"
        Me.txtIndex1.Size = New System.Drawing.Size(80, 20)
        Me.txtIndex1.TabIndex = 0
        '
        'txtIndex2
        '
        Me.txtIndex2.Location = New System.Drawing.Point(81, 46)
        Me.txtIndex2.Name = "txtIndex2"
        Me.txtIndex2.Size = New System.Drawing.Size(80, 20)
        Me.txtIndex2.TabIndex = 0
        '
        'txtName1
        '
        Me.txtName1.Location = New System.Drawing.Point(167, 20)
        Me.txtName1.Name = "txtName1"
        Me.txtName1.Size = New System.Drawing.Size(190, 20)
        Me.txtName1.TabIndex = 0
        '
        'txtName2
        '
        Me.txtName2.Location = New System.Drawing.Point(167, 46)
        Me.txtName2.Name = "txtName2"
        Me.txtName2.Size = New System.Drawing.Size(190, 20)
        Me.txtName2.TabIndex = 0
        '
        'cmdCalc
        '
        Me.cmdCalc.Location = New System.Drawing.Point(82, 72)
        Me.cmdCalc.Name = "cmdCalc"
        Me.cmdCalc.Size = New System.Drawing.Size(78, 24)
        Me.cmdCalc.TabIndex = 1
        Me.cmdCalc.Text = "Calculate"
        Me.cmdCalc.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(95, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Index No."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(263, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "ID"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Individual 1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Individual 2"
        '
        'Coan_result
        '
        Me.Coan_result.AutoSize = True
        Me.Coan_result.Location = New System.Drawing.Point(11, 105)
        Me.Coan_result.Name = "Coan_result"
        Me.Coan_result.Size = New System.Drawing.Size(63, 13)
        Me.Coan_result.TabIndex = 4
        Me.Coan_result.Text = "Coancestry:"
        '
        'chkAppend
        '
        Me.chkAppend.AutoSize = True
        Me.chkAppend.Location = New System.Drawing.Point(16, 129)
        Me.chkAppend.Name = "chkAppend"
        Me.chkAppend.Size = New System.Drawing.Size(149, 17)
        Me.chkAppend.TabIndex = 5
        Me.chkAppend.Text = "Append result to 'Coan.txt'"
        Me.chkAppend.UseVisualStyleBackColor = True
        '
        'cmdView
        '
        Me.cmdView.Location = New System.Drawing.Point(7, 157)
        Me.cmdView.Name = "cmdView"
        Me.cmdView.Size = New System.Drawing.Size(81, 24)
        Me.cmdView.TabIndex = 6
        Me.cmdView.Text = "View Coan.txt"
        Me.cmdView.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(94, 157)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(68, 24)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(204, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Memory use:"
        '
        'MemUse
        '
        Me.MemUse.Location = New System.Drawing.Point(277, 96)
        Me.MemUse.Name = "MemUse"
        Me.MemUse.Size = New System.Drawing.Size(80, 20)
        Me.MemUse.TabIndex = 0
        Me.MemUse.Text = "5000"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label6.Location = New System.Drawing.Point(203, 118)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 46)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Set higher for more speed, but low enough to not get an out-of-memory error."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblRecursions
        '
        Me.LblRecursions.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LblRecursions.Location = New System.Drawing.Point(203, 165)
        Me.LblRecursions.Name = "LblRecursions"
        Me.LblRecursions.Size = New System.Drawing.Size(68, 27)
        Me.LblRecursions.TabIndex = 7
        Me.LblRecursions.Text = "Recursions: "
        Me.LblRecursions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Calls
        '
        Me.Calls.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Calls.Location = New System.Drawing.Point(263, 165)
        Me.Calls.Name = "Calls"
        Me.Calls.Size = New System.Drawing.Size(68, 27)
        Me.Calls.TabIndex = 7
        Me.Calls.Text = "0"
        Me.Calls.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PedCoan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(366, 196)
        Me.Controls.Add(Me.Calls)
        Me.Controls.Add(Me.LblRecursions)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdView)
        Me.Controls.Add(Me.chkAppend)
        Me.Controls.Add(Me.Coan_result)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdCalc)
        Me.Controls.Add(Me.MemUse)
        Me.Controls.Add(Me.txtIndex2)
        Me.Controls.Add(Me.txtName2)
        Me.Controls.Add(Me.txtName1)
        Me.Controls.Add(Me.txtIndex1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PedCoan"
        Me.Text = "Coancestry: Enter Index Number or ID ..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtIndex1 As System.Windows.Forms.TextBox
    Friend WithEvents txtIndex2 As System.Windows.Forms.TextBox
    Friend WithEvents txtName1 As System.Windows.Forms.TextBox
    Friend WithEvents txtName2 As System.Windows.Forms.TextBox
    Friend WithEvents cmdCalc As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Coan_result As System.Windows.Forms.Label
    Friend WithEvents chkAppend As System.Windows.Forms.CheckBox
    Friend WithEvents cmdView As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MemUse As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblRecursions As System.Windows.Forms.Label
    Friend WithEvents Calls As System.Windows.Forms.Label
End Class
End Namespace
