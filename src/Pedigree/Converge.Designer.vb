Namespace Pedigree
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Converge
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
        Me.Pic1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbPcConv = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbPcConvTarget = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbPcSince = New System.Windows.Forms.TextBox()
        Me.tbPcSinceTarget = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbPcConvMet = New System.Windows.Forms.CheckBox()
        Me.cbPcSinceMet = New System.Windows.Forms.CheckBox()
        Me.tbAbsMinGens = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbPcSinceScaledTarget = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbNoChGens = New System.Windows.Forms.TextBox()
        Me.tbNoChGensTarget = New System.Windows.Forms.TextBox()
        Me.cbMinNoChangeMet = New System.Windows.Forms.CheckBox()
        Me.cbMaxGensMet = New System.Windows.Forms.CheckBox()
        Me.tbMaxGens = New System.Windows.Forms.TextBox()
        Me.tbGeneration = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbPcConvAlone = New System.Windows.Forms.CheckBox()
        Me.cbPcSinceAlone = New System.Windows.Forms.CheckBox()
        Me.cbMinNoChangeAlone = New System.Windows.Forms.CheckBox()
        Me.cbMaxGensAlone = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbAbsMinGensMet = New System.Windows.Forms.CheckBox()
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pic1
        '
        Me.Pic1.Location = New System.Drawing.Point(7, 6)
        Me.Pic1.Name = "Pic1"
        Me.Pic1.Size = New System.Drawing.Size(430, 329)
        Me.Pic1.TabIndex = 0
        Me.Pic1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(64, 377)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Percent Converged:"
        '
        'tbPcConv
        '
        Me.tbPcConv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPcConv.BackColor = System.Drawing.Color.White
        Me.tbPcConv.Location = New System.Drawing.Point(181, 373)
        Me.tbPcConv.Name = "tbPcConv"
        Me.tbPcConv.ReadOnly = True
        Me.tbPcConv.Size = New System.Drawing.Size(60, 20)
        Me.tbPcConv.TabIndex = 2
        Me.tbPcConv.Text = "?"
        Me.tbPcConv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(174, 349)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Current value"
        '
        'tbPcConvTarget
        '
        Me.tbPcConvTarget.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPcConvTarget.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tbPcConvTarget.Location = New System.Drawing.Point(259, 373)
        Me.tbPcConvTarget.Name = "tbPcConvTarget"
        Me.tbPcConvTarget.ReadOnly = True
        Me.tbPcConvTarget.Size = New System.Drawing.Size(60, 20)
        Me.tbPcConvTarget.TabIndex = 2
        Me.tbPcConvTarget.Text = "????"
        Me.tbPcConvTarget.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(34, 406)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(133, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Percent since last change:"
        '
        'tbPcSince
        '
        Me.tbPcSince.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPcSince.BackColor = System.Drawing.Color.White
        Me.tbPcSince.Location = New System.Drawing.Point(181, 402)
        Me.tbPcSince.Name = "tbPcSince"
        Me.tbPcSince.ReadOnly = True
        Me.tbPcSince.Size = New System.Drawing.Size(60, 20)
        Me.tbPcSince.TabIndex = 2
        Me.tbPcSince.Text = "?"
        Me.tbPcSince.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbPcSinceTarget
        '
        Me.tbPcSinceTarget.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPcSinceTarget.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tbPcSinceTarget.Location = New System.Drawing.Point(295, 402)
        Me.tbPcSinceTarget.Name = "tbPcSinceTarget"
        Me.tbPcSinceTarget.ReadOnly = True
        Me.tbPcSinceTarget.Size = New System.Drawing.Size(35, 20)
        Me.tbPcSinceTarget.TabIndex = 2
        Me.tbPcSinceTarget.Text = "????"
        Me.tbPcSinceTarget.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(253, 349)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Target value"
        '
        'cbPcConvMet
        '
        Me.cbPcConvMet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbPcConvMet.AutoSize = True
        Me.cbPcConvMet.Location = New System.Drawing.Point(349, 377)
        Me.cbPcConvMet.Name = "cbPcConvMet"
        Me.cbPcConvMet.Size = New System.Drawing.Size(15, 14)
        Me.cbPcConvMet.TabIndex = 4
        Me.cbPcConvMet.UseVisualStyleBackColor = True
        '
        'cbPcSinceMet
        '
        Me.cbPcSinceMet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbPcSinceMet.AutoSize = True
        Me.cbPcSinceMet.Location = New System.Drawing.Point(349, 405)
        Me.cbPcSinceMet.Name = "cbPcSinceMet"
        Me.cbPcSinceMet.Size = New System.Drawing.Size(15, 14)
        Me.cbPcSinceMet.TabIndex = 4
        Me.cbPcSinceMet.UseVisualStyleBackColor = True
        '
        'tbAbsMinGens
        '
        Me.tbAbsMinGens.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbAbsMinGens.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tbAbsMinGens.Location = New System.Drawing.Point(259, 459)
        Me.tbAbsMinGens.Name = "tbAbsMinGens"
        Me.tbAbsMinGens.ReadOnly = True
        Me.tbAbsMinGens.Size = New System.Drawing.Size(60, 20)
        Me.tbAbsMinGens.TabIndex = 11
        Me.tbAbsMinGens.Text = "????"
        Me.tbAbsMinGens.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(23, 463)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(207, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Absolute minimum generations (overriding):"
        '
        'tbPcSinceScaledTarget
        '
        Me.tbPcSinceScaledTarget.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbPcSinceScaledTarget.BackColor = System.Drawing.Color.White
        Me.tbPcSinceScaledTarget.Location = New System.Drawing.Point(253, 402)
        Me.tbPcSinceScaledTarget.Name = "tbPcSinceScaledTarget"
        Me.tbPcSinceScaledTarget.ReadOnly = True
        Me.tbPcSinceScaledTarget.Size = New System.Drawing.Size(43, 20)
        Me.tbPcSinceScaledTarget.TabIndex = 2
        Me.tbPcSinceScaledTarget.Text = "Scaled"
        Me.tbPcSinceScaledTarget.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(45, 435)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(121, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "No-change generations:"
        '
        'tbNoChGens
        '
        Me.tbNoChGens.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbNoChGens.BackColor = System.Drawing.Color.White
        Me.tbNoChGens.Location = New System.Drawing.Point(181, 431)
        Me.tbNoChGens.Name = "tbNoChGens"
        Me.tbNoChGens.ReadOnly = True
        Me.tbNoChGens.Size = New System.Drawing.Size(60, 20)
        Me.tbNoChGens.TabIndex = 6
        Me.tbNoChGens.Text = "?"
        Me.tbNoChGens.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbNoChGensTarget
        '
        Me.tbNoChGensTarget.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbNoChGensTarget.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tbNoChGensTarget.Location = New System.Drawing.Point(259, 431)
        Me.tbNoChGensTarget.Name = "tbNoChGensTarget"
        Me.tbNoChGensTarget.ReadOnly = True
        Me.tbNoChGensTarget.Size = New System.Drawing.Size(60, 20)
        Me.tbNoChGensTarget.TabIndex = 7
        Me.tbNoChGensTarget.Text = "????"
        Me.tbNoChGensTarget.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbMinNoChangeMet
        '
        Me.cbMinNoChangeMet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbMinNoChangeMet.AutoSize = True
        Me.cbMinNoChangeMet.Location = New System.Drawing.Point(349, 434)
        Me.cbMinNoChangeMet.Name = "cbMinNoChangeMet"
        Me.cbMinNoChangeMet.Size = New System.Drawing.Size(15, 14)
        Me.cbMinNoChangeMet.TabIndex = 8
        Me.cbMinNoChangeMet.UseVisualStyleBackColor = True
        '
        'cbMaxGensMet
        '
        Me.cbMaxGensMet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbMaxGensMet.AutoSize = True
        Me.cbMaxGensMet.Location = New System.Drawing.Point(349, 489)
        Me.cbMaxGensMet.Name = "cbMaxGensMet"
        Me.cbMaxGensMet.Size = New System.Drawing.Size(15, 14)
        Me.cbMaxGensMet.TabIndex = 15
        Me.cbMaxGensMet.UseVisualStyleBackColor = True
        '
        'tbMaxGens
        '
        Me.tbMaxGens.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbMaxGens.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tbMaxGens.Location = New System.Drawing.Point(259, 486)
        Me.tbMaxGens.Name = "tbMaxGens"
        Me.tbMaxGens.ReadOnly = True
        Me.tbMaxGens.Size = New System.Drawing.Size(60, 20)
        Me.tbMaxGens.TabIndex = 14
        Me.tbMaxGens.Text = "????"
        Me.tbMaxGens.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbGeneration
        '
        Me.tbGeneration.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbGeneration.BackColor = System.Drawing.Color.White
        Me.tbGeneration.Location = New System.Drawing.Point(181, 486)
        Me.tbGeneration.Name = "tbGeneration"
        Me.tbGeneration.ReadOnly = True
        Me.tbGeneration.Size = New System.Drawing.Size(60, 20)
        Me.tbGeneration.TabIndex = 13
        Me.tbGeneration.Text = "?"
        Me.tbGeneration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(71, 490)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Total generations:"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.Location = New System.Drawing.Point(374, 338)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 30)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Stop if met alone"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cbPcConvAlone
        '
        Me.cbPcConvAlone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbPcConvAlone.AutoSize = True
        Me.cbPcConvAlone.Location = New System.Drawing.Point(398, 377)
        Me.cbPcConvAlone.Name = "cbPcConvAlone"
        Me.cbPcConvAlone.Size = New System.Drawing.Size(15, 14)
        Me.cbPcConvAlone.TabIndex = 4
        Me.cbPcConvAlone.UseVisualStyleBackColor = True
        '
        'cbPcSinceAlone
        '
        Me.cbPcSinceAlone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbPcSinceAlone.AutoSize = True
        Me.cbPcSinceAlone.Location = New System.Drawing.Point(398, 405)
        Me.cbPcSinceAlone.Name = "cbPcSinceAlone"
        Me.cbPcSinceAlone.Size = New System.Drawing.Size(15, 14)
        Me.cbPcSinceAlone.TabIndex = 4
        Me.cbPcSinceAlone.UseVisualStyleBackColor = True
        '
        'cbMinNoChangeAlone
        '
        Me.cbMinNoChangeAlone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbMinNoChangeAlone.AutoSize = True
        Me.cbMinNoChangeAlone.Location = New System.Drawing.Point(398, 434)
        Me.cbMinNoChangeAlone.Name = "cbMinNoChangeAlone"
        Me.cbMinNoChangeAlone.Size = New System.Drawing.Size(15, 14)
        Me.cbMinNoChangeAlone.TabIndex = 8
        Me.cbMinNoChangeAlone.UseVisualStyleBackColor = True
        '
        'cbMaxGensAlone
        '
        Me.cbMaxGensAlone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbMaxGensAlone.AutoSize = True
        Me.cbMaxGensAlone.Checked = True
        Me.cbMaxGensAlone.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbMaxGensAlone.Location = New System.Drawing.Point(398, 489)
        Me.cbMaxGensAlone.Name = "cbMaxGensAlone"
        Me.cbMaxGensAlone.Size = New System.Drawing.Size(15, 14)
        Me.cbMaxGensAlone.TabIndex = 15
        Me.cbMaxGensAlone.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(343, 349)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Met"
        '
        'cbAbsMinGensMet
        '
        Me.cbAbsMinGensMet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbAbsMinGensMet.AutoSize = True
        Me.cbAbsMinGensMet.Location = New System.Drawing.Point(349, 461)
        Me.cbAbsMinGensMet.Name = "cbAbsMinGensMet"
        Me.cbAbsMinGensMet.Size = New System.Drawing.Size(15, 14)
        Me.cbAbsMinGensMet.TabIndex = 8
        Me.cbAbsMinGensMet.UseVisualStyleBackColor = True
        '
        'Converge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(449, 524)
        Me.ControlBox = False
        Me.Controls.Add(Me.cbMaxGensAlone)
        Me.Controls.Add(Me.cbMaxGensMet)
        Me.Controls.Add(Me.tbMaxGens)
        Me.Controls.Add(Me.tbGeneration)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbAbsMinGens)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cbMinNoChangeAlone)
        Me.Controls.Add(Me.cbAbsMinGensMet)
        Me.Controls.Add(Me.cbMinNoChangeMet)
        Me.Controls.Add(Me.tbNoChGensTarget)
        Me.Controls.Add(Me.tbNoChGens)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cbPcSinceAlone)
        Me.Controls.Add(Me.cbPcSinceMet)
        Me.Controls.Add(Me.cbPcConvAlone)
        Me.Controls.Add(Me.cbPcConvMet)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbPcSinceScaledTarget)
        Me.Controls.Add(Me.tbPcSinceTarget)
        Me.Controls.Add(Me.tbPcConvTarget)
        Me.Controls.Add(Me.tbPcSince)
        Me.Controls.Add(Me.tbPcConv)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Pic1)
        Me.Name = "Converge"
        Me.Text = "Convergence"
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbPcConv As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbPcConvTarget As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbPcSince As System.Windows.Forms.TextBox
    Friend WithEvents tbPcSinceTarget As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbPcConvMet As System.Windows.Forms.CheckBox
    Friend WithEvents cbPcSinceMet As System.Windows.Forms.CheckBox
    Friend WithEvents tbAbsMinGens As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbPcSinceScaledTarget As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbNoChGens As System.Windows.Forms.TextBox
    Friend WithEvents tbNoChGensTarget As System.Windows.Forms.TextBox
    Friend WithEvents cbMinNoChangeMet As System.Windows.Forms.CheckBox
    Friend WithEvents cbMaxGensMet As System.Windows.Forms.CheckBox
    Friend WithEvents tbMaxGens As System.Windows.Forms.TextBox
    Friend WithEvents tbGeneration As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbPcConvAlone As System.Windows.Forms.CheckBox
    Friend WithEvents cbPcSinceAlone As System.Windows.Forms.CheckBox
    Friend WithEvents cbMinNoChangeAlone As System.Windows.Forms.CheckBox
    Friend WithEvents cbMaxGensAlone As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbAbsMinGensMet As System.Windows.Forms.CheckBox

End Class
End Namespace
