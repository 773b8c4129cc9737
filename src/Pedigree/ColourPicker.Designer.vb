Namespace Pedigree
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ColourPicker
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnPickColour = New System.Windows.Forms.Button()
        Me.colourDlg = New System.Windows.Forms.ColorDialog()
        Me.picBox = New System.Windows.Forms.PictureBox()
        CType(Me.picBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnPickColour
        '
        Me.btnPickColour.Location = New System.Drawing.Point(0, 0)
        Me.btnPickColour.Name = "btnPickColour"
        Me.btnPickColour.Size = New System.Drawing.Size(139, 30)
        Me.btnPickColour.TabIndex = 0
        Me.btnPickColour.Text = "Button1"
        Me.btnPickColour.UseVisualStyleBackColor = True
        '
        'picBox
        '
        Me.picBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBox.Location = New System.Drawing.Point(145, 0)
        Me.picBox.Name = "picBox"
        Me.picBox.Size = New System.Drawing.Size(46, 30)
        Me.picBox.TabIndex = 1
        Me.picBox.TabStop = False
        '
        'ColourPicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.picBox)
        Me.Controls.Add(Me.btnPickColour)
        Me.Name = "ColourPicker"
        Me.Size = New System.Drawing.Size(195, 32)
        CType(Me.picBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnPickColour As System.Windows.Forms.Button
    Friend WithEvents colourDlg As System.Windows.Forms.ColorDialog
    Friend WithEvents picBox As System.Windows.Forms.PictureBox

End Class
End Namespace
