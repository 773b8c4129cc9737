Namespace Pedigree
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PedBLUP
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
        Me.TextHeritability = New System.Windows.Forms.TextBox
        Me.LabelHeritability = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LabelMissing = New System.Windows.Forms.Label
        Me.TextMissing = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ButOK = New System.Windows.Forms.Button
        Me.ViewOutput = New System.Windows.Forms.CheckBox
        Me.AddResults = New System.Windows.Forms.CheckBox
        Me.ButClose = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextHeritability
        '
        Me.TextHeritability.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextHeritability.Location = New System.Drawing.Point(120, 195)
        Me.TextHeritability.Name = "TextHeritability"
        Me.TextHeritability.Size = New System.Drawing.Size(51, 20)
        Me.TextHeritability.TabIndex = 0
        Me.TextHeritability.Text = "0.25"
        Me.TextHeritability.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelHeritability
        '
        Me.LabelHeritability.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelHeritability.AutoSize = True
        Me.LabelHeritability.Location = New System.Drawing.Point(24, 200)
        Me.LabelHeritability.Name = "LabelHeritability"
        Me.LabelHeritability.Size = New System.Drawing.Size(90, 13)
        Me.LabelHeritability.TabIndex = 1
        Me.LabelHeritability.Text = "Heritability of trait:"
        Me.LabelHeritability.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(56, 224)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "A value of:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelMissing
        '
        Me.LabelMissing.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelMissing.AutoSize = True
        Me.LabelMissing.Location = New System.Drawing.Point(177, 224)
        Me.LabelMissing.Name = "LabelMissing"
        Me.LabelMissing.Size = New System.Drawing.Size(160, 13)
        Me.LabelMissing.TabIndex = 3
        Me.LabelMissing.Text = "for trait inticates a missing record"
        '
        'TextMissing
        '
        Me.TextMissing.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextMissing.Enabled = False
        Me.TextMissing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextMissing.Location = New System.Drawing.Point(120, 221)
        Me.TextMissing.Name = "TextMissing"
        Me.TextMissing.Size = New System.Drawing.Size(51, 20)
        Me.TextMissing.TabIndex = 4
        Me.TextMissing.Text = "."
        Me.TextMissing.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(390, 171)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "       Model:  Choose trait, fixed effects and covariables:        "
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(297, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 19)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Covariable"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(221, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 19)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Fixed effect"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(137, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 19)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Trait for EBVs"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 19)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Field"
        '
        'ButOK
        '
        Me.ButOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButOK.Location = New System.Drawing.Point(344, 260)
        Me.ButOK.Name = "ButOK"
        Me.ButOK.Size = New System.Drawing.Size(55, 40)
        Me.ButOK.TabIndex = 0
        Me.ButOK.Text = "OK"
        Me.ButOK.UseVisualStyleBackColor = True
        '
        'ViewOutput
        '
        Me.ViewOutput.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ViewOutput.AutoSize = True
        Me.ViewOutput.Checked = True
        Me.ViewOutput.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ViewOutput.Location = New System.Drawing.Point(21, 259)
        Me.ViewOutput.Name = "ViewOutput"
        Me.ViewOutput.Size = New System.Drawing.Size(93, 17)
        Me.ViewOutput.TabIndex = 7
        Me.ViewOutput.Text = "View result file"
        Me.ViewOutput.UseVisualStyleBackColor = True
        '
        'AddResults
        '
        Me.AddResults.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AddResults.AutoSize = True
        Me.AddResults.Checked = True
        Me.AddResults.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AddResults.Location = New System.Drawing.Point(21, 280)
        Me.AddResults.Name = "AddResults"
        Me.AddResults.Size = New System.Drawing.Size(187, 17)
        Me.AddResults.TabIndex = 8
        Me.AddResults.Text = "Add results to pedigree display list."
        Me.AddResults.UseVisualStyleBackColor = True
        '
        'ButClose
        '
        Me.ButClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButClose.Location = New System.Drawing.Point(239, 260)
        Me.ButClose.Name = "ButClose"
        Me.ButClose.Size = New System.Drawing.Size(55, 40)
        Me.ButClose.TabIndex = 9
        Me.ButClose.Text = "Close"
        Me.ButClose.UseVisualStyleBackColor = True
        '
        'PedBLUP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(411, 316)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButClose)
        Me.Controls.Add(Me.AddResults)
        Me.Controls.Add(Me.ViewOutput)
        Me.Controls.Add(Me.ButOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TextMissing)
        Me.Controls.Add(Me.LabelMissing)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelHeritability)
        Me.Controls.Add(Me.TextHeritability)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PedBLUP"
        Me.Text = "BLUP analysis"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextHeritability As System.Windows.Forms.TextBox
    Friend WithEvents LabelHeritability As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelMissing As System.Windows.Forms.Label
    Friend WithEvents TextMissing As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButOK As System.Windows.Forms.Button
    Friend WithEvents ViewOutput As System.Windows.Forms.CheckBox
    Friend WithEvents AddResults As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ButClose As System.Windows.Forms.Button
End Class
End Namespace
