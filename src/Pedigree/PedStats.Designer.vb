Namespace Pedigree
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Partial Class PedStats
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
        Me.lbStats = New System.Windows.Forms.ListBox
        Me.btOK = New System.Windows.Forms.Button
        Me.btCopyClipboard = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbStats
        '
        Me.lbStats.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lbStats.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbStats.FormattingEnabled = True
        Me.lbStats.HorizontalScrollbar = True
        Me.lbStats.ItemHeight = 14
        Me.lbStats.Location = New System.Drawing.Point(12, 12)
        Me.lbStats.Name = "lbStats"
        Me.lbStats.Size = New System.Drawing.Size(578, 438)
        Me.lbStats.TabIndex = 0
        '
        'btOK
        '
        Me.btOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btOK.Location = New System.Drawing.Point(544, 458)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(46, 26)
        Me.btOK.TabIndex = 1
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'btCopyClipboard
        '
        Me.btCopyClipboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btCopyClipboard.Location = New System.Drawing.Point(12, 462)
        Me.btCopyClipboard.Name = "btCopyClipboard"
        Me.btCopyClipboard.Size = New System.Drawing.Size(155, 22)
        Me.btCopyClipboard.TabIndex = 2
        Me.btCopyClipboard.Text = "Copy Statistics to Clipboard"
        Me.btCopyClipboard.UseVisualStyleBackColor = True
        '
        'PedStats
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(602, 494)
        Me.Controls.Add(Me.btCopyClipboard)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.lbStats)
        Me.Name = "PedStats"
        Me.Text = "PedStats"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbStats As System.Windows.Forms.ListBox
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents btCopyClipboard As System.Windows.Forms.Button
End Class
End Namespace
