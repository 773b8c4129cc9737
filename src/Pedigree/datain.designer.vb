Namespace Pedigree
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataIn
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataLineText As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OKbutton As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DataLineText = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.OKbutton = New System.Windows.Forms.Button
        Me.ActivityBox = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'DataLineText
        '
        Me.DataLineText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataLineText.Location = New System.Drawing.Point(102, 409)
        Me.DataLineText.Name = "DataLineText"
        Me.DataLineText.Size = New System.Drawing.Size(71, 20)
        Me.DataLineText.TabIndex = 48
        Me.DataLineText.Text = "0"
        Me.DataLineText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(14, 412)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "Line in data file:"
        '
        'OKbutton
        '
        Me.OKbutton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKbutton.Location = New System.Drawing.Point(426, 400)
        Me.OKbutton.Name = "OKbutton"
        Me.OKbutton.Size = New System.Drawing.Size(72, 32)
        Me.OKbutton.TabIndex = 50
        Me.OKbutton.Text = "Hide"
        '
        'ActivityBox
        '
        Me.ActivityBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ActivityBox.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActivityBox.HorizontalScrollbar = True
        Me.ActivityBox.ItemHeight = 14
        Me.ActivityBox.Location = New System.Drawing.Point(6, 6)
        Me.ActivityBox.Name = "ActivityBox"
        Me.ActivityBox.Size = New System.Drawing.Size(504, 382)
        Me.ActivityBox.TabIndex = 50
        '
        'DataIn
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(516, 437)
        Me.ControlBox = False
        Me.Controls.Add(Me.ActivityBox)
        Me.Controls.Add(Me.OKbutton)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataLineText)
        Me.Location = New System.Drawing.Point(1600, 0)
        Me.Name = "DataIn"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Input file reading window"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ActivityBox As System.Windows.Forms.ListBox
End Class
End Namespace
