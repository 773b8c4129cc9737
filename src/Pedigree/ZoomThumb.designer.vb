Namespace Pedigree
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZoomThumb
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
        Me.ButL = New System.Windows.Forms.Button
        Me.ButDown = New System.Windows.Forms.Button
        Me.ButR = New System.Windows.Forms.Button
        Me.ButUp = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ButL
        '
        Me.ButL.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButL.BackColor = System.Drawing.Color.Red
        Me.ButL.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ButL.Location = New System.Drawing.Point(0, 95)
        Me.ButL.Name = "ButL"
        Me.ButL.Size = New System.Drawing.Size(10, 10)
        Me.ButL.TabIndex = 0
        Me.ButL.UseVisualStyleBackColor = False
        '
        'ButDown
        '
        Me.ButDown.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ButDown.BackColor = System.Drawing.Color.Red
        Me.ButDown.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ButDown.Location = New System.Drawing.Point(95, 184)
        Me.ButDown.Name = "ButDown"
        Me.ButDown.Size = New System.Drawing.Size(10, 10)
        Me.ButDown.TabIndex = 0
        Me.ButDown.UseVisualStyleBackColor = False
        '
        'ButR
        '
        Me.ButR.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButR.BackColor = System.Drawing.Color.Red
        Me.ButR.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ButR.Location = New System.Drawing.Point(184, 95)
        Me.ButR.Name = "ButR"
        Me.ButR.Size = New System.Drawing.Size(10, 10)
        Me.ButR.TabIndex = 0
        Me.ButR.UseVisualStyleBackColor = False
        '
        'ButUp
        '
        Me.ButUp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButUp.BackColor = System.Drawing.Color.Red
        Me.ButUp.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ButUp.Location = New System.Drawing.Point(95, 0)
        Me.ButUp.Name = "ButUp"
        Me.ButUp.Size = New System.Drawing.Size(10, 10)
        Me.ButUp.TabIndex = 0
        Me.ButUp.UseVisualStyleBackColor = False
        '
        'ZoomThumb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(194, 194)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButUp)
        Me.Controls.Add(Me.ButR)
        Me.Controls.Add(Me.ButDown)
        Me.Controls.Add(Me.ButL)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ZoomThumb"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButL As System.Windows.Forms.Button
    Friend WithEvents ButDown As System.Windows.Forms.Button
    Friend WithEvents ButR As System.Windows.Forms.Button
    Friend WithEvents ButUp As System.Windows.Forms.Button
End Class
End Namespace
