Namespace Pedigree
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PedColour
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.tabControlColour = New System.Windows.Forms.TabControl()
        Me.tabScreen = New System.Windows.Forms.TabPage()
        Me.cbScrSelfDotted = New System.Windows.Forms.CheckBox()
        Me.cbScrFemaleDotted = New System.Windows.Forms.CheckBox()
        Me.cbScrMaleDotted = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cpSelfingScreen = New ColourPicker()
        Me.btnDefaultScreen = New System.Windows.Forms.Button()
        Me.cpBgScreen = New ColourPicker()
        Me.cpTextScreen = New ColourPicker()
        Me.cpFemaleScreen = New ColourPicker()
        Me.cpMaleScreen = New ColourPicker()
        Me.tabPrinter = New System.Windows.Forms.TabPage()
        Me.cbPtrSelfDotted = New System.Windows.Forms.CheckBox()
        Me.cbPtrFemaleDotted = New System.Windows.Forms.CheckBox()
        Me.cbPtrMaleDotted = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cpSelfingPrinter = New ColourPicker()
        Me.btnDefaultsPrinter = New System.Windows.Forms.Button()
        Me.cpBgPrinter = New ColourPicker()
        Me.cpTextPrinter = New ColourPicker()
        Me.cpFemalePrinter = New ColourPicker()
        Me.cpMalePrinter = New ColourPicker()
        Me.pbPreviewScreen = New System.Windows.Forms.PictureBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.gbPrev = New System.Windows.Forms.GroupBox()
        Me.cbSameText = New System.Windows.Forms.CheckBox()
        Me.tabControlColour.SuspendLayout()
        Me.tabScreen.SuspendLayout()
        Me.tabPrinter.SuspendLayout()
        CType(Me.pbPreviewScreen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPrev.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabControlColour
        '
        Me.tabControlColour.Controls.Add(Me.tabScreen)
        Me.tabControlColour.Controls.Add(Me.tabPrinter)
        Me.tabControlColour.Location = New System.Drawing.Point(12, 12)
        Me.tabControlColour.Name = "tabControlColour"
        Me.tabControlColour.SelectedIndex = 0
        Me.tabControlColour.Size = New System.Drawing.Size(294, 302)
        Me.tabControlColour.TabIndex = 0
        '
        'tabScreen
        '
        Me.tabScreen.Controls.Add(Me.cbScrSelfDotted)
        Me.tabScreen.Controls.Add(Me.cbScrFemaleDotted)
        Me.tabScreen.Controls.Add(Me.cbScrMaleDotted)
        Me.tabScreen.Controls.Add(Me.Label2)
        Me.tabScreen.Controls.Add(Me.cpSelfingScreen)
        Me.tabScreen.Controls.Add(Me.btnDefaultScreen)
        Me.tabScreen.Controls.Add(Me.cpBgScreen)
        Me.tabScreen.Controls.Add(Me.cpTextScreen)
        Me.tabScreen.Controls.Add(Me.cpFemaleScreen)
        Me.tabScreen.Controls.Add(Me.cpMaleScreen)
        Me.tabScreen.Location = New System.Drawing.Point(4, 22)
        Me.tabScreen.Name = "tabScreen"
        Me.tabScreen.Padding = New System.Windows.Forms.Padding(3)
        Me.tabScreen.Size = New System.Drawing.Size(286, 276)
        Me.tabScreen.TabIndex = 0
        Me.tabScreen.Text = "Screen"
        Me.tabScreen.ToolTipText = "Screen"
        Me.tabScreen.UseVisualStyleBackColor = True
        '
        'cbScrSelfDotted
        '
        Me.cbScrSelfDotted.AutoSize = True
        Me.cbScrSelfDotted.Location = New System.Drawing.Point(230, 115)
        Me.cbScrSelfDotted.Name = "cbScrSelfDotted"
        Me.cbScrSelfDotted.Size = New System.Drawing.Size(15, 14)
        Me.cbScrSelfDotted.TabIndex = 18
        Me.cbScrSelfDotted.UseVisualStyleBackColor = True
        '
        'cbScrFemaleDotted
        '
        Me.cbScrFemaleDotted.AutoSize = True
        Me.cbScrFemaleDotted.Location = New System.Drawing.Point(230, 77)
        Me.cbScrFemaleDotted.Name = "cbScrFemaleDotted"
        Me.cbScrFemaleDotted.Size = New System.Drawing.Size(15, 14)
        Me.cbScrFemaleDotted.TabIndex = 20
        Me.cbScrFemaleDotted.UseVisualStyleBackColor = True
        '
        'cbScrMaleDotted
        '
        Me.cbScrMaleDotted.AutoSize = True
        Me.cbScrMaleDotted.Location = New System.Drawing.Point(230, 37)
        Me.cbScrMaleDotted.Name = "cbScrMaleDotted"
        Me.cbScrMaleDotted.Size = New System.Drawing.Size(15, 14)
        Me.cbScrMaleDotted.TabIndex = 19
        Me.cbScrMaleDotted.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(211, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Dotted line"
        '
        'cpSelfingScreen
        '
        Me.cpSelfingScreen.ButtonText = "Selfing Lines"
        Me.cpSelfingScreen.Colour = System.Drawing.Color.Blue
        Me.cpSelfingScreen.Location = New System.Drawing.Point(9, 105)
        Me.cpSelfingScreen.Name = "cpSelfingScreen"
        Me.cpSelfingScreen.Size = New System.Drawing.Size(195, 32)
        Me.cpSelfingScreen.TabIndex = 8
        '
        'btnDefaultScreen
        '
        Me.btnDefaultScreen.Location = New System.Drawing.Point(9, 233)
        Me.btnDefaultScreen.Name = "btnDefaultScreen"
        Me.btnDefaultScreen.Size = New System.Drawing.Size(138, 29)
        Me.btnDefaultScreen.TabIndex = 7
        Me.btnDefaultScreen.Text = "Use factory defaults"
        Me.btnDefaultScreen.UseVisualStyleBackColor = True
        '
        'cpBgScreen
        '
        Me.cpBgScreen.ButtonText = "Background"
        Me.cpBgScreen.Colour = System.Drawing.Color.Blue
        Me.cpBgScreen.Location = New System.Drawing.Point(9, 180)
        Me.cpBgScreen.Name = "cpBgScreen"
        Me.cpBgScreen.Size = New System.Drawing.Size(195, 32)
        Me.cpBgScreen.TabIndex = 6
        '
        'cpTextScreen
        '
        Me.cpTextScreen.ButtonText = "Text"
        Me.cpTextScreen.Colour = System.Drawing.Color.Blue
        Me.cpTextScreen.Location = New System.Drawing.Point(9, 142)
        Me.cpTextScreen.Name = "cpTextScreen"
        Me.cpTextScreen.Size = New System.Drawing.Size(195, 32)
        Me.cpTextScreen.TabIndex = 5
        '
        'cpFemaleScreen
        '
        Me.cpFemaleScreen.ButtonText = "Female Lines"
        Me.cpFemaleScreen.Colour = System.Drawing.Color.Blue
        Me.cpFemaleScreen.Location = New System.Drawing.Point(9, 67)
        Me.cpFemaleScreen.Name = "cpFemaleScreen"
        Me.cpFemaleScreen.Size = New System.Drawing.Size(195, 32)
        Me.cpFemaleScreen.TabIndex = 4
        '
        'cpMaleScreen
        '
        Me.cpMaleScreen.ButtonText = "Male Lines"
        Me.cpMaleScreen.Colour = System.Drawing.Color.Blue
        Me.cpMaleScreen.Location = New System.Drawing.Point(9, 29)
        Me.cpMaleScreen.Name = "cpMaleScreen"
        Me.cpMaleScreen.Size = New System.Drawing.Size(195, 32)
        Me.cpMaleScreen.TabIndex = 3
        '
        'tabPrinter
        '
        Me.tabPrinter.Controls.Add(Me.cbPtrSelfDotted)
        Me.tabPrinter.Controls.Add(Me.cbPtrFemaleDotted)
        Me.tabPrinter.Controls.Add(Me.cbPtrMaleDotted)
        Me.tabPrinter.Controls.Add(Me.Label1)
        Me.tabPrinter.Controls.Add(Me.cpSelfingPrinter)
        Me.tabPrinter.Controls.Add(Me.btnDefaultsPrinter)
        Me.tabPrinter.Controls.Add(Me.cpBgPrinter)
        Me.tabPrinter.Controls.Add(Me.cpTextPrinter)
        Me.tabPrinter.Controls.Add(Me.cpFemalePrinter)
        Me.tabPrinter.Controls.Add(Me.cpMalePrinter)
        Me.tabPrinter.Location = New System.Drawing.Point(4, 22)
        Me.tabPrinter.Name = "tabPrinter"
        Me.tabPrinter.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPrinter.Size = New System.Drawing.Size(286, 276)
        Me.tabPrinter.TabIndex = 1
        Me.tabPrinter.Text = "Printer"
        Me.tabPrinter.ToolTipText = "Printer"
        Me.tabPrinter.UseVisualStyleBackColor = True
        '
        'cbPtrSelfDotted
        '
        Me.cbPtrSelfDotted.AutoSize = True
        Me.cbPtrSelfDotted.Location = New System.Drawing.Point(230, 115)
        Me.cbPtrSelfDotted.Name = "cbPtrSelfDotted"
        Me.cbPtrSelfDotted.Size = New System.Drawing.Size(15, 14)
        Me.cbPtrSelfDotted.TabIndex = 16
        Me.cbPtrSelfDotted.UseVisualStyleBackColor = True
        '
        'cbPtrFemaleDotted
        '
        Me.cbPtrFemaleDotted.AutoSize = True
        Me.cbPtrFemaleDotted.Location = New System.Drawing.Point(230, 77)
        Me.cbPtrFemaleDotted.Name = "cbPtrFemaleDotted"
        Me.cbPtrFemaleDotted.Size = New System.Drawing.Size(15, 14)
        Me.cbPtrFemaleDotted.TabIndex = 16
        Me.cbPtrFemaleDotted.UseVisualStyleBackColor = True
        '
        'cbPtrMaleDotted
        '
        Me.cbPtrMaleDotted.AutoSize = True
        Me.cbPtrMaleDotted.Location = New System.Drawing.Point(230, 37)
        Me.cbPtrMaleDotted.Name = "cbPtrMaleDotted"
        Me.cbPtrMaleDotted.Size = New System.Drawing.Size(15, 14)
        Me.cbPtrMaleDotted.TabIndex = 16
        Me.cbPtrMaleDotted.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(211, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Dotted line"
        '
        'cpSelfingPrinter
        '
        Me.cpSelfingPrinter.ButtonText = "Selfing Lines"
        Me.cpSelfingPrinter.Colour = System.Drawing.Color.Blue
        Me.cpSelfingPrinter.Location = New System.Drawing.Point(9, 105)
        Me.cpSelfingPrinter.Name = "cpSelfingPrinter"
        Me.cpSelfingPrinter.Size = New System.Drawing.Size(195, 32)
        Me.cpSelfingPrinter.TabIndex = 14
        '
        'btnDefaultsPrinter
        '
        Me.btnDefaultsPrinter.Location = New System.Drawing.Point(9, 233)
        Me.btnDefaultsPrinter.Name = "btnDefaultsPrinter"
        Me.btnDefaultsPrinter.Size = New System.Drawing.Size(138, 29)
        Me.btnDefaultsPrinter.TabIndex = 13
        Me.btnDefaultsPrinter.Text = "Use factory defaults"
        Me.btnDefaultsPrinter.UseVisualStyleBackColor = True
        '
        'cpBgPrinter
        '
        Me.cpBgPrinter.ButtonText = "Background"
        Me.cpBgPrinter.Colour = System.Drawing.Color.Blue
        Me.cpBgPrinter.Location = New System.Drawing.Point(9, 180)
        Me.cpBgPrinter.Name = "cpBgPrinter"
        Me.cpBgPrinter.Size = New System.Drawing.Size(195, 32)
        Me.cpBgPrinter.TabIndex = 12
        '
        'cpTextPrinter
        '
        Me.cpTextPrinter.ButtonText = "Text"
        Me.cpTextPrinter.Colour = System.Drawing.Color.Blue
        Me.cpTextPrinter.Location = New System.Drawing.Point(9, 142)
        Me.cpTextPrinter.Name = "cpTextPrinter"
        Me.cpTextPrinter.Size = New System.Drawing.Size(195, 32)
        Me.cpTextPrinter.TabIndex = 11
        '
        'cpFemalePrinter
        '
        Me.cpFemalePrinter.ButtonText = "Female Lines"
        Me.cpFemalePrinter.Colour = System.Drawing.Color.Blue
        Me.cpFemalePrinter.Location = New System.Drawing.Point(9, 67)
        Me.cpFemalePrinter.Name = "cpFemalePrinter"
        Me.cpFemalePrinter.Size = New System.Drawing.Size(195, 32)
        Me.cpFemalePrinter.TabIndex = 10
        '
        'cpMalePrinter
        '
        Me.cpMalePrinter.ButtonText = "Male Lines"
        Me.cpMalePrinter.Colour = System.Drawing.Color.Blue
        Me.cpMalePrinter.Location = New System.Drawing.Point(9, 29)
        Me.cpMalePrinter.Name = "cpMalePrinter"
        Me.cpMalePrinter.Size = New System.Drawing.Size(195, 32)
        Me.cpMalePrinter.TabIndex = 9
        '
        'pbPreviewScreen
        '
        Me.pbPreviewScreen.Location = New System.Drawing.Point(16, 27)
        Me.pbPreviewScreen.Name = "pbPreviewScreen"
        Me.pbPreviewScreen.Size = New System.Drawing.Size(313, 241)
        Me.pbPreviewScreen.TabIndex = 2
        Me.pbPreviewScreen.TabStop = False
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(487, 331)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(78, 24)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "&Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(583, 331)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(78, 24)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'gbPrev
        '
        Me.gbPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbPrev.Controls.Add(Me.pbPreviewScreen)
        Me.gbPrev.Location = New System.Drawing.Point(332, 25)
        Me.gbPrev.Name = "gbPrev"
        Me.gbPrev.Size = New System.Drawing.Size(346, 285)
        Me.gbPrev.TabIndex = 4
        Me.gbPrev.TabStop = False
        Me.gbPrev.Text = "Preview Screen"
        '
        'cbSameText
        '
        Me.cbSameText.AutoSize = True
        Me.cbSameText.Location = New System.Drawing.Point(25, 330)
        Me.cbSameText.Name = "cbSameText"
        Me.cbSameText.Size = New System.Drawing.Size(229, 17)
        Me.cbSameText.TabIndex = 5
        Me.cbSameText.Text = "Make same color text for all fields displayed"
        Me.cbSameText.UseVisualStyleBackColor = True
        '
        'PedColour
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 367)
        Me.Controls.Add(Me.cbSameText)
        Me.Controls.Add(Me.gbPrev)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.tabControlColour)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PedColour"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Screen and printer colours"
        Me.tabControlColour.ResumeLayout(False)
        Me.tabScreen.ResumeLayout(False)
        Me.tabScreen.PerformLayout()
        Me.tabPrinter.ResumeLayout(False)
        Me.tabPrinter.PerformLayout()
        CType(Me.pbPreviewScreen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPrev.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tabControlColour As System.Windows.Forms.TabControl
    Friend WithEvents tabScreen As System.Windows.Forms.TabPage
    Friend WithEvents tabPrinter As System.Windows.Forms.TabPage
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pbPreviewScreen As System.Windows.Forms.PictureBox
    Friend WithEvents cpFemaleScreen As ColourPicker
    Friend WithEvents cpMaleScreen As ColourPicker
    Friend WithEvents gbPrev As System.Windows.Forms.GroupBox
    Friend WithEvents btnDefaultScreen As System.Windows.Forms.Button
    Friend WithEvents cpBgScreen As ColourPicker
    Friend WithEvents cpTextScreen As ColourPicker
    Friend WithEvents cpSelfingScreen As ColourPicker
    Friend WithEvents ColourPicker1 As ColourPicker
    Friend WithEvents btnDefaultsPrinter As System.Windows.Forms.Button
    Friend WithEvents ColourPicker2 As ColourPicker
    Friend WithEvents ColourPicker3 As ColourPicker
    Friend WithEvents ColourPicker4 As ColourPicker
    Friend WithEvents ColourPicker5 As ColourPicker
    Friend WithEvents cpSelfingPrinter As ColourPicker
    Friend WithEvents cpBgPrinter As ColourPicker
    Friend WithEvents cpTextPrinter As ColourPicker
    Friend WithEvents cpFemalePrinter As ColourPicker
    Friend WithEvents cpMalePrinter As ColourPicker
    Friend WithEvents cbSameText As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbScrSelfDotted As System.Windows.Forms.CheckBox
    Friend WithEvents cbScrFemaleDotted As System.Windows.Forms.CheckBox
    Friend WithEvents cbScrMaleDotted As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbPtrSelfDotted As System.Windows.Forms.CheckBox
    Friend WithEvents cbPtrFemaleDotted As System.Windows.Forms.CheckBox
    Friend WithEvents cbPtrMaleDotted As System.Windows.Forms.CheckBox
End Class
End Namespace
