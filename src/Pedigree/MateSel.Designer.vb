Namespace Pedigree
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MateSel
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
        Me.lbConsole = New System.Windows.Forms.ListBox
        Me.btRun = New System.Windows.Forms.Button
        Me.PicFront = New System.Windows.Forms.PictureBox
        Me.PicInb = New System.Windows.Forms.PictureBox
        Me.gbParas = New System.Windows.Forms.GroupBox
        Me.btShowMore = New System.Windows.Forms.Button
        Me.cbManualStop = New System.Windows.Forms.CheckBox
        Me.btClose = New System.Windows.Forms.Button
        Me.btStop = New System.Windows.Forms.Button
        Me.btPrint = New System.Windows.Forms.Button
        Me.btPause = New System.Windows.Forms.Button
        Me.btUpDate = New System.Windows.Forms.Button
        Me.cbTrackConvergence = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbIndexType = New System.Windows.Forms.ComboBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.btCopyConsole = New System.Windows.Forms.Button
        CType(Me.PicFront, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicInb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbParas.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbConsole
        '
        Me.lbConsole.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbConsole.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbConsole.FormattingEnabled = True
        Me.lbConsole.HorizontalExtent = 1500
        Me.lbConsole.HorizontalScrollbar = True
        Me.lbConsole.ItemHeight = 14
        Me.lbConsole.Location = New System.Drawing.Point(12, 439)
        Me.lbConsole.Name = "lbConsole"
        Me.lbConsole.Size = New System.Drawing.Size(561, 256)
        Me.lbConsole.TabIndex = 0
        '
        'btRun
        '
        Me.btRun.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btRun.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btRun.Location = New System.Drawing.Point(6, 383)
        Me.btRun.Name = "btRun"
        Me.btRun.Size = New System.Drawing.Size(50, 30)
        Me.btRun.TabIndex = 1
        Me.btRun.Text = "Run"
        Me.btRun.UseVisualStyleBackColor = False
        '
        'PicFront
        '
        Me.PicFront.BackColor = System.Drawing.Color.White
        Me.PicFront.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicFront.Location = New System.Drawing.Point(401, 12)
        Me.PicFront.Name = "PicFront"
        Me.PicFront.Size = New System.Drawing.Size(420, 420)
        Me.PicFront.TabIndex = 2
        Me.PicFront.TabStop = False
        '
        'PicInb
        '
        Me.PicInb.BackColor = System.Drawing.Color.White
        Me.PicInb.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicInb.Location = New System.Drawing.Point(579, 439)
        Me.PicInb.Name = "PicInb"
        Me.PicInb.Size = New System.Drawing.Size(242, 256)
        Me.PicInb.TabIndex = 3
        Me.PicInb.TabStop = False
        '
        'gbParas
        '
        Me.gbParas.Controls.Add(Me.btShowMore)
        Me.gbParas.Controls.Add(Me.cbManualStop)
        Me.gbParas.Controls.Add(Me.btClose)
        Me.gbParas.Controls.Add(Me.btStop)
        Me.gbParas.Controls.Add(Me.btPrint)
        Me.gbParas.Controls.Add(Me.btPause)
        Me.gbParas.Controls.Add(Me.btUpDate)
        Me.gbParas.Controls.Add(Me.cbTrackConvergence)
        Me.gbParas.Controls.Add(Me.Label1)
        Me.gbParas.Controls.Add(Me.cbIndexType)
        Me.gbParas.Controls.Add(Me.btRun)
        Me.gbParas.Location = New System.Drawing.Point(12, 12)
        Me.gbParas.Name = "gbParas"
        Me.gbParas.Size = New System.Drawing.Size(383, 420)
        Me.gbParas.TabIndex = 5
        Me.gbParas.TabStop = False
        Me.gbParas.Text = "Parameters"
        '
        'btShowMore
        '
        Me.btShowMore.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btShowMore.Location = New System.Drawing.Point(17, 258)
        Me.btShowMore.Name = "btShowMore"
        Me.btShowMore.Size = New System.Drawing.Size(159, 26)
        Me.btShowMore.TabIndex = 7
        Me.btShowMore.Text = "Show more parameters"
        Me.btShowMore.UseVisualStyleBackColor = False
        '
        'cbManualStop
        '
        Me.cbManualStop.AutoSize = True
        Me.cbManualStop.Checked = True
        Me.cbManualStop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbManualStop.Location = New System.Drawing.Point(12, 332)
        Me.cbManualStop.Name = "cbManualStop"
        Me.cbManualStop.Size = New System.Drawing.Size(165, 17)
        Me.cbManualStop.TabIndex = 6
        Me.cbManualStop.Text = "Do not stop till ""Stop"" clicked"
        Me.cbManualStop.UseVisualStyleBackColor = True
        '
        'btClose
        '
        Me.btClose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btClose.Location = New System.Drawing.Point(322, 383)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(50, 30)
        Me.btClose.TabIndex = 5
        Me.btClose.Text = "Close"
        Me.btClose.UseVisualStyleBackColor = False
        '
        'btStop
        '
        Me.btStop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btStop.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btStop.Location = New System.Drawing.Point(266, 383)
        Me.btStop.Name = "btStop"
        Me.btStop.Size = New System.Drawing.Size(50, 30)
        Me.btStop.TabIndex = 5
        Me.btStop.Text = "Stop"
        Me.btStop.UseVisualStyleBackColor = False
        '
        'btPrint
        '
        Me.btPrint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btPrint.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btPrint.Location = New System.Drawing.Point(181, 383)
        Me.btPrint.Name = "btPrint"
        Me.btPrint.Size = New System.Drawing.Size(79, 30)
        Me.btPrint.TabIndex = 5
        Me.btPrint.Text = "Print Matings"
        Me.btPrint.UseVisualStyleBackColor = False
        '
        'btPause
        '
        Me.btPause.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btPause.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btPause.Location = New System.Drawing.Point(120, 383)
        Me.btPause.Name = "btPause"
        Me.btPause.Size = New System.Drawing.Size(54, 30)
        Me.btPause.TabIndex = 5
        Me.btPause.Text = "Pause"
        Me.btPause.UseVisualStyleBackColor = False
        '
        'btUpDate
        '
        Me.btUpDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btUpDate.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btUpDate.Location = New System.Drawing.Point(64, 383)
        Me.btUpDate.Name = "btUpDate"
        Me.btUpDate.Size = New System.Drawing.Size(50, 30)
        Me.btUpDate.TabIndex = 5
        Me.btUpDate.Text = "Update"
        Me.btUpDate.UseVisualStyleBackColor = False
        '
        'cbTrackConvergence
        '
        Me.cbTrackConvergence.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbTrackConvergence.AutoSize = True
        Me.cbTrackConvergence.Location = New System.Drawing.Point(12, 309)
        Me.cbTrackConvergence.Name = "cbTrackConvergence"
        Me.cbTrackConvergence.Size = New System.Drawing.Size(173, 17)
        Me.cbTrackConvergence.TabIndex = 4
        Me.cbTrackConvergence.Text = "Control and track convergence"
        Me.cbTrackConvergence.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Balance Strategy:"
        '
        'cbIndexType
        '
        Me.cbIndexType.FormattingEnabled = True
        Me.cbIndexType.Location = New System.Drawing.Point(114, 24)
        Me.cbIndexType.Name = "cbIndexType"
        Me.cbIndexType.Size = New System.Drawing.Size(243, 21)
        Me.cbIndexType.TabIndex = 2
        '
        'btCopyConsole
        '
        Me.btCopyConsole.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btCopyConsole.Location = New System.Drawing.Point(492, 448)
        Me.btCopyConsole.Name = "btCopyConsole"
        Me.btCopyConsole.Size = New System.Drawing.Size(54, 22)
        Me.btCopyConsole.TabIndex = 6
        Me.btCopyConsole.Text = "Copy"
        Me.btCopyConsole.UseVisualStyleBackColor = True
        '
        'MateSel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(829, 697)
        Me.ControlBox = False
        Me.Controls.Add(Me.btCopyConsole)
        Me.Controls.Add(Me.PicFront)
        Me.Controls.Add(Me.gbParas)
        Me.Controls.Add(Me.lbConsole)
        Me.Controls.Add(Me.PicInb)
        Me.HelpProvider1.SetHelpKeyword(Me, "Ped_Matesel_Instructions.htm")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "MateSel"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "MateSel"
        CType(Me.PicFront, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicInb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbParas.ResumeLayout(False)
        Me.gbParas.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbConsole As System.Windows.Forms.ListBox
    Friend WithEvents btRun As System.Windows.Forms.Button
    Friend WithEvents PicFront As System.Windows.Forms.PictureBox
    Friend WithEvents PicInb As System.Windows.Forms.PictureBox
    Friend WithEvents gbParas As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbIndexType As System.Windows.Forms.ComboBox
    Friend WithEvents cbTrackConvergence As System.Windows.Forms.CheckBox
    Friend WithEvents btStop As System.Windows.Forms.Button
    Friend WithEvents btPause As System.Windows.Forms.Button
    Friend WithEvents btUpDate As System.Windows.Forms.Button
    Friend WithEvents btPrint As System.Windows.Forms.Button
    Friend WithEvents btClose As System.Windows.Forms.Button
    Friend WithEvents cbManualStop As System.Windows.Forms.CheckBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents btCopyConsole As System.Windows.Forms.Button
    Friend WithEvents btShowMore As System.Windows.Forms.Button
End Class
End Namespace
