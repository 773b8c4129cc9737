Namespace Pedigree
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FieldChooser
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
        Me.components = New System.ComponentModel.Container
        Me.clbFields = New System.Windows.Forms.CheckedListBox
        Me.rbOneField = New System.Windows.Forms.RadioButton
        Me.rbMultiField = New System.Windows.Forms.RadioButton
        Me.ButPreview = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButHide = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'clbFields
        '
        Me.clbFields.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.clbFields.CheckOnClick = True
        Me.clbFields.ForeColor = System.Drawing.Color.Black
        Me.clbFields.FormattingEnabled = True
        Me.clbFields.Location = New System.Drawing.Point(4, 45)
        Me.clbFields.Name = "clbFields"
        Me.clbFields.Size = New System.Drawing.Size(129, 124)
        Me.clbFields.TabIndex = 1
        '
        'rbOneField
        '
        Me.rbOneField.AutoSize = True
        Me.rbOneField.Location = New System.Drawing.Point(13, 4)
        Me.rbOneField.Name = "rbOneField"
        Me.rbOneField.Size = New System.Drawing.Size(123, 17)
        Me.rbOneField.TabIndex = 2
        Me.rbOneField.Text = "Choose just one field"
        Me.rbOneField.UseVisualStyleBackColor = True
        '
        'rbMultiField
        '
        Me.rbMultiField.AutoSize = True
        Me.rbMultiField.Checked = True
        Me.rbMultiField.Location = New System.Drawing.Point(13, 22)
        Me.rbMultiField.Name = "rbMultiField"
        Me.rbMultiField.Size = New System.Drawing.Size(120, 17)
        Me.rbMultiField.TabIndex = 3
        Me.rbMultiField.TabStop = True
        Me.rbMultiField.Text = "Chose multiple fields"
        Me.rbMultiField.UseVisualStyleBackColor = True
        '
        'ButPreview
        '
        Me.ButPreview.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ButPreview.Location = New System.Drawing.Point(8, 186)
        Me.ButPreview.Name = "ButPreview"
        Me.ButPreview.Size = New System.Drawing.Size(58, 23)
        Me.ButPreview.TabIndex = 4
        Me.ButPreview.Text = "Preview"
        Me.ToolTip1.SetToolTip(Me.ButPreview, "Preview display with these fields chosen")
        Me.ButPreview.UseVisualStyleBackColor = True
        '
        'ButHide
        '
        Me.ButHide.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ButHide.Location = New System.Drawing.Point(72, 186)
        Me.ButHide.Name = "ButHide"
        Me.ButHide.Size = New System.Drawing.Size(61, 23)
        Me.ButHide.TabIndex = 5
        Me.ButHide.Text = "OK"
        Me.ToolTip1.SetToolTip(Me.ButHide, "Return to display")
        Me.ButHide.UseVisualStyleBackColor = True
        '
        'FieldChooser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(140, 217)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButHide)
        Me.Controls.Add(Me.ButPreview)
        Me.Controls.Add(Me.rbMultiField)
        Me.Controls.Add(Me.rbOneField)
        Me.Controls.Add(Me.clbFields)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FieldChooser"
        Me.Opacity = 0.95
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fields to show ..."
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents clbFields As System.Windows.Forms.CheckedListBox
    Friend WithEvents rbOneField As System.Windows.Forms.RadioButton
    Friend WithEvents rbMultiField As System.Windows.Forms.RadioButton
    Friend WithEvents ButPreview As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButHide As System.Windows.Forms.Button
End Class
End Namespace
