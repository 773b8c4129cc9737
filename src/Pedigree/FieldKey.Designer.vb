Namespace Pedigree
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FieldKey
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
        Me.ButHide = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ButHide
        '
        Me.ButHide.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButHide.Location = New System.Drawing.Point(71, 50)
        Me.ButHide.Name = "ButHide"
        Me.ButHide.Size = New System.Drawing.Size(40, 23)
        Me.ButHide.TabIndex = 0
        Me.ButHide.Text = "Hide"
        Me.ButHide.UseVisualStyleBackColor = True
        '
        'FieldKey
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(115, 74)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButHide)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FieldKey"
        Me.Opacity = 0.9
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Field Key ..."
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButHide As System.Windows.Forms.Button
End Class
End Namespace
