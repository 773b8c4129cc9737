Namespace Pedigree
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PedFind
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
        Me.rbMultiField = New System.Windows.Forms.RadioButton()
        Me.rbOneField = New System.Windows.Forms.RadioButton()
        Me.clbFields = New System.Windows.Forms.CheckedListBox()
        Me.gbWhere = New System.Windows.Forms.GroupBox()
        Me.gbWhat = New System.Windows.Forms.GroupBox()
        Me.cbPartial = New System.Windows.Forms.CheckBox()
        Me.cbMatchCase = New System.Windows.Forms.CheckBox()
        Me.lbTo = New System.Windows.Forms.Label()
        Me.tbTo = New System.Windows.Forms.TextBox()
        Me.tbFrom = New System.Windows.Forms.TextBox()
        Me.lbFrom = New System.Windows.Forms.Label()
        Me.tbFindSingle = New System.Windows.Forms.TextBox()
        Me.rbFindRange = New System.Windows.Forms.RadioButton()
        Me.rbFindSingle = New System.Windows.Forms.RadioButton()
        Me.btStart = New System.Windows.Forms.Button()
        Me.btExit = New System.Windows.Forms.Button()
        Me.gbResults = New System.Windows.Forms.GroupBox()
        Me.clbResults = New System.Windows.Forms.CheckedListBox()
        Me.btStop = New System.Windows.Forms.Button()
        Me.btSelectAll = New System.Windows.Forms.Button()
        Me.btDeselectAll = New System.Windows.Forms.Button()
        Me.btDisplay = New System.Windows.Forms.Button()
        Me.btReset = New System.Windows.Forms.Button()
        Me.gbWhere.SuspendLayout()
        Me.gbWhat.SuspendLayout()
        Me.gbResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'rbMultiField
        '
        Me.rbMultiField.AutoSize = True
        Me.rbMultiField.Checked = True
        Me.rbMultiField.Location = New System.Drawing.Point(15, 36)
        Me.rbMultiField.Name = "rbMultiField"
        Me.rbMultiField.Size = New System.Drawing.Size(120, 17)
        Me.rbMultiField.TabIndex = 6
        Me.rbMultiField.TabStop = True
        Me.rbMultiField.Text = "Chose multiple fields"
        Me.rbMultiField.UseVisualStyleBackColor = True
        '
        'rbOneField
        '
        Me.rbOneField.AutoSize = True
        Me.rbOneField.Location = New System.Drawing.Point(15, 18)
        Me.rbOneField.Name = "rbOneField"
        Me.rbOneField.Size = New System.Drawing.Size(123, 17)
        Me.rbOneField.TabIndex = 5
        Me.rbOneField.Text = "Choose just one field"
        Me.rbOneField.UseVisualStyleBackColor = True
        '
        'clbFields
        '
        Me.clbFields.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbFields.CheckOnClick = True
        Me.clbFields.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clbFields.ForeColor = System.Drawing.Color.Black
        Me.clbFields.FormattingEnabled = True
        Me.clbFields.Location = New System.Drawing.Point(9, 63)
        Me.clbFields.Name = "clbFields"
        Me.clbFields.Size = New System.Drawing.Size(131, 169)
        Me.clbFields.TabIndex = 4
        '
        'gbWhere
        '
        Me.gbWhere.BackColor = System.Drawing.SystemColors.Control
        Me.gbWhere.Controls.Add(Me.clbFields)
        Me.gbWhere.Controls.Add(Me.rbMultiField)
        Me.gbWhere.Controls.Add(Me.rbOneField)
        Me.gbWhere.Location = New System.Drawing.Point(16, 11)
        Me.gbWhere.Name = "gbWhere"
        Me.gbWhere.Size = New System.Drawing.Size(152, 246)
        Me.gbWhere.TabIndex = 7
        Me.gbWhere.TabStop = False
        Me.gbWhere.Text = "Where to look"
        '
        'gbWhat
        '
        Me.gbWhat.BackColor = System.Drawing.SystemColors.Control
        Me.gbWhat.Controls.Add(Me.cbPartial)
        Me.gbWhat.Controls.Add(Me.btExit)
        Me.gbWhat.Controls.Add(Me.cbMatchCase)
        Me.gbWhat.Controls.Add(Me.btStop)
        Me.gbWhat.Controls.Add(Me.lbTo)
        Me.gbWhat.Controls.Add(Me.btStart)
        Me.gbWhat.Controls.Add(Me.tbTo)
        Me.gbWhat.Controls.Add(Me.tbFrom)
        Me.gbWhat.Controls.Add(Me.lbFrom)
        Me.gbWhat.Controls.Add(Me.tbFindSingle)
        Me.gbWhat.Controls.Add(Me.rbFindRange)
        Me.gbWhat.Controls.Add(Me.rbFindSingle)
        Me.gbWhat.Location = New System.Drawing.Point(181, 11)
        Me.gbWhat.Name = "gbWhat"
        Me.gbWhat.Size = New System.Drawing.Size(298, 246)
        Me.gbWhat.TabIndex = 8
        Me.gbWhat.TabStop = False
        Me.gbWhat.Text = "What to look for"
        '
        'cbPartial
        '
        Me.cbPartial.AutoSize = True
        Me.cbPartial.Location = New System.Drawing.Point(152, 164)
        Me.cbPartial.Name = "cbPartial"
        Me.cbPartial.Size = New System.Drawing.Size(123, 17)
        Me.cbPartial.TabIndex = 4
        Me.cbPartial.Text = "Accept partial match"
        Me.cbPartial.UseVisualStyleBackColor = True
        '
        'cbMatchCase
        '
        Me.cbMatchCase.AutoSize = True
        Me.cbMatchCase.Location = New System.Drawing.Point(20, 164)
        Me.cbMatchCase.Name = "cbMatchCase"
        Me.cbMatchCase.Size = New System.Drawing.Size(82, 17)
        Me.cbMatchCase.TabIndex = 3
        Me.cbMatchCase.Text = "Match case"
        Me.cbMatchCase.UseVisualStyleBackColor = True
        '
        'lbTo
        '
        Me.lbTo.AutoSize = True
        Me.lbTo.Location = New System.Drawing.Point(149, 127)
        Me.lbTo.Name = "lbTo"
        Me.lbTo.Size = New System.Drawing.Size(23, 13)
        Me.lbTo.TabIndex = 2
        Me.lbTo.Text = "To:"
        '
        'tbTo
        '
        Me.tbTo.Location = New System.Drawing.Point(172, 124)
        Me.tbTo.Name = "tbTo"
        Me.tbTo.Size = New System.Drawing.Size(100, 20)
        Me.tbTo.TabIndex = 1
        '
        'tbFrom
        '
        Me.tbFrom.Location = New System.Drawing.Point(43, 123)
        Me.tbFrom.Name = "tbFrom"
        Me.tbFrom.Size = New System.Drawing.Size(101, 20)
        Me.tbFrom.TabIndex = 1
        '
        'lbFrom
        '
        Me.lbFrom.AutoSize = True
        Me.lbFrom.Location = New System.Drawing.Point(10, 127)
        Me.lbFrom.Name = "lbFrom"
        Me.lbFrom.Size = New System.Drawing.Size(33, 13)
        Me.lbFrom.TabIndex = 2
        Me.lbFrom.Text = "From:"
        '
        'tbFindSingle
        '
        Me.tbFindSingle.Location = New System.Drawing.Point(17, 52)
        Me.tbFindSingle.Name = "tbFindSingle"
        Me.tbFindSingle.Size = New System.Drawing.Size(255, 20)
        Me.tbFindSingle.TabIndex = 1
        '
        'rbFindRange
        '
        Me.rbFindRange.AutoSize = True
        Me.rbFindRange.Location = New System.Drawing.Point(33, 96)
        Me.rbFindRange.Name = "rbFindRange"
        Me.rbFindRange.Size = New System.Drawing.Size(231, 17)
        Me.rbFindRange.TabIndex = 0
        Me.rbFindRange.Text = "Find this RANGE of text or numerical values"
        Me.rbFindRange.UseVisualStyleBackColor = True
        '
        'rbFindSingle
        '
        Me.rbFindSingle.AutoSize = True
        Me.rbFindSingle.Checked = True
        Me.rbFindSingle.Location = New System.Drawing.Point(33, 28)
        Me.rbFindSingle.Name = "rbFindSingle"
        Me.rbFindSingle.Size = New System.Drawing.Size(218, 17)
        Me.rbFindSingle.TabIndex = 0
        Me.rbFindSingle.TabStop = True
        Me.rbFindSingle.Text = "Find this SINGLE text or numerical value:"
        Me.rbFindSingle.UseVisualStyleBackColor = True
        '
        'btStart
        '
        Me.btStart.BackColor = System.Drawing.SystemColors.Control
        Me.btStart.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btStart.ForeColor = System.Drawing.Color.Black
        Me.btStart.Location = New System.Drawing.Point(6, 205)
        Me.btStart.Name = "btStart"
        Me.btStart.Size = New System.Drawing.Size(106, 27)
        Me.btStart.TabIndex = 9
        Me.btStart.Text = "Start Search"
        Me.btStart.UseVisualStyleBackColor = True
        '
        'btExit
        '
        Me.btExit.Location = New System.Drawing.Point(216, 205)
        Me.btExit.Name = "btExit"
        Me.btExit.Size = New System.Drawing.Size(71, 27)
        Me.btExit.TabIndex = 9
        Me.btExit.Text = "Exit"
        Me.btExit.UseVisualStyleBackColor = True
        '
        'gbResults
        '
        Me.gbResults.BackColor = System.Drawing.SystemColors.Control
        Me.gbResults.Controls.Add(Me.btReset)
        Me.gbResults.Controls.Add(Me.clbResults)
        Me.gbResults.Controls.Add(Me.btDisplay)
        Me.gbResults.Controls.Add(Me.btSelectAll)
        Me.gbResults.Controls.Add(Me.btDeselectAll)
        Me.gbResults.Location = New System.Drawing.Point(15, 268)
        Me.gbResults.Name = "gbResults"
        Me.gbResults.Size = New System.Drawing.Size(464, 216)
        Me.gbResults.TabIndex = 10
        Me.gbResults.TabStop = False
        Me.gbResults.Text = "Select and display results"
        '
        'clbResults
        '
        Me.clbResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbResults.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clbResults.FormattingEnabled = True
        Me.clbResults.HorizontalScrollbar = True
        Me.clbResults.Location = New System.Drawing.Point(10, 21)
        Me.clbResults.Name = "clbResults"
        Me.clbResults.Size = New System.Drawing.Size(443, 154)
        Me.clbResults.TabIndex = 1
        '
        'btStop
        '
        Me.btStop.Location = New System.Drawing.Point(118, 205)
        Me.btStop.Name = "btStop"
        Me.btStop.Size = New System.Drawing.Size(88, 27)
        Me.btStop.TabIndex = 9
        Me.btStop.Text = "Stop Search"
        Me.btStop.UseVisualStyleBackColor = True
        '
        'btSelectAll
        '
        Me.btSelectAll.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btSelectAll.Location = New System.Drawing.Point(15, 185)
        Me.btSelectAll.Name = "btSelectAll"
        Me.btSelectAll.Size = New System.Drawing.Size(72, 25)
        Me.btSelectAll.TabIndex = 11
        Me.btSelectAll.Text = "Select all"
        Me.btSelectAll.UseVisualStyleBackColor = True
        '
        'btDeselectAll
        '
        Me.btDeselectAll.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btDeselectAll.Location = New System.Drawing.Point(93, 185)
        Me.btDeselectAll.Name = "btDeselectAll"
        Me.btDeselectAll.Size = New System.Drawing.Size(71, 25)
        Me.btDeselectAll.TabIndex = 11
        Me.btDeselectAll.Text = "Deselect all"
        Me.btDeselectAll.UseVisualStyleBackColor = True
        '
        'btDisplay
        '
        Me.btDisplay.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btDisplay.Location = New System.Drawing.Point(169, 185)
        Me.btDisplay.Name = "btDisplay"
        Me.btDisplay.Size = New System.Drawing.Size(192, 25)
        Me.btDisplay.TabIndex = 11
        Me.btDisplay.Text = "Display pedigree for selections made"
        Me.btDisplay.UseVisualStyleBackColor = True
        '
        'btReset
        '
        Me.btReset.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btReset.Location = New System.Drawing.Point(367, 185)
        Me.btReset.Name = "btReset"
        Me.btReset.Size = New System.Drawing.Size(82, 25)
        Me.btReset.TabIndex = 11
        Me.btReset.Text = "Reset display"
        Me.btReset.UseVisualStyleBackColor = True
        '
        'PedFind
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(492, 496)
        Me.Controls.Add(Me.gbResults)
        Me.Controls.Add(Me.gbWhat)
        Me.Controls.Add(Me.gbWhere)
        Me.Name = "PedFind"
        Me.Text = "PedFind"
        Me.gbWhere.ResumeLayout(False)
        Me.gbWhere.PerformLayout()
        Me.gbWhat.ResumeLayout(False)
        Me.gbWhat.PerformLayout()
        Me.gbResults.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rbMultiField As System.Windows.Forms.RadioButton
    Friend WithEvents rbOneField As System.Windows.Forms.RadioButton
    Friend WithEvents clbFields As System.Windows.Forms.CheckedListBox
    Friend WithEvents gbWhere As System.Windows.Forms.GroupBox
    Friend WithEvents gbWhat As System.Windows.Forms.GroupBox
    Friend WithEvents lbTo As System.Windows.Forms.Label
    Friend WithEvents lbFrom As System.Windows.Forms.Label
    Friend WithEvents tbFindSingle As System.Windows.Forms.TextBox
    Friend WithEvents rbFindRange As System.Windows.Forms.RadioButton
    Friend WithEvents rbFindSingle As System.Windows.Forms.RadioButton
    Friend WithEvents tbTo As System.Windows.Forms.TextBox
    Friend WithEvents tbFrom As System.Windows.Forms.TextBox
    Friend WithEvents btStart As System.Windows.Forms.Button
    Friend WithEvents btExit As System.Windows.Forms.Button
    Friend WithEvents gbResults As System.Windows.Forms.GroupBox
    Friend WithEvents cbMatchCase As System.Windows.Forms.CheckBox
    Friend WithEvents cbPartial As System.Windows.Forms.CheckBox
    Friend WithEvents btStop As System.Windows.Forms.Button
    Friend WithEvents clbResults As System.Windows.Forms.CheckedListBox
    Friend WithEvents btSelectAll As System.Windows.Forms.Button
    Friend WithEvents btDeselectAll As System.Windows.Forms.Button
    Friend WithEvents btDisplay As System.Windows.Forms.Button
    Friend WithEvents btReset As System.Windows.Forms.Button
End Class
End Namespace
