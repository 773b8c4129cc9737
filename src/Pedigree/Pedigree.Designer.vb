Namespace Pedigree
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Pedigree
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pedigree))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenPedDialog = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenGedcomFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveSequentialIDFiletxtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveSequentialIDFilecsvToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveBitmapFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShortenLongLinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VertcalAlignmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HighlightTargetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortLeftToRightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckForDuplicateIDsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForBisexualityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.CoancestryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InbreedingCoefficientsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrunePedigreeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunBLUPAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MateSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisplayFieldsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InputFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReselectProbandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelativesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemParentsAndProgeny = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2Degree = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemNdegree = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemAncestors = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemDescendants = New System.Windows.Forms.ToolStripMenuItem()
        Me.AncDecToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllRelativesCtrlShiftRightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HoldSelectionsAltToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnSireToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnDamToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UseTierInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideIndToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutPedigreeViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.PedPic = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButOpenFile = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButShowDataIn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.Activitybox = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButChooseFields = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButFieldKey = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButCollapse = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButSpread = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButEditMargins = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButOptimise = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButDisplayAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButColorMerit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButLeft = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButRight = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButZoom = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButZoomOut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButFind = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButArcs = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripLines = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripArcs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSomeArcs = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoLinksShownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButColors = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButFont = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButFontUp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButFontDown = New System.Windows.Forms.ToolStripButton()
        Me.FontScreenDialog = New System.Windows.Forms.FontDialog()
        Me.SaveAPartpedigreeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        CType(Me.PedPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Menu
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.ViewToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(679, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.OpenGedcomFileToolStripMenuItem, Me.ToolStripSeparator1, Me.SaveSequentialIDFiletxtToolStripMenuItem, Me.SaveSequentialIDFilecsvToolStripMenuItem, Me.SaveBitmapFileToolStripMenuItem, Me.SaveAPartpedigreeToolStripMenuItem, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.OpenToolStripMenuItem.Text = "&Open Pedigree File"
        '
        'OpenGedcomFileToolStripMenuItem
        '
        Me.OpenGedcomFileToolStripMenuItem.Enabled = False
        Me.OpenGedcomFileToolStripMenuItem.Name = "OpenGedcomFileToolStripMenuItem"
        Me.OpenGedcomFileToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.OpenGedcomFileToolStripMenuItem.Text = "&Open Gedcom File"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(277, 6)
        '
        'SaveSequentialIDFiletxtToolStripMenuItem
        '
        Me.SaveSequentialIDFiletxtToolStripMenuItem.Name = "SaveSequentialIDFiletxtToolStripMenuItem"
        Me.SaveSequentialIDFiletxtToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.SaveSequentialIDFiletxtToolStripMenuItem.Text = "&Save sequential ID file (TXT for  P.V.)"
        '
        'SaveSequentialIDFilecsvToolStripMenuItem
        '
        Me.SaveSequentialIDFilecsvToolStripMenuItem.Name = "SaveSequentialIDFilecsvToolStripMenuItem"
        Me.SaveSequentialIDFilecsvToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.SaveSequentialIDFilecsvToolStripMenuItem.Text = "&Save sequential ID file (CSV for Excel)"
        '
        'SaveBitmapFileToolStripMenuItem
        '
        Me.SaveBitmapFileToolStripMenuItem.Name = "SaveBitmapFileToolStripMenuItem"
        Me.SaveBitmapFileToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.SaveBitmapFileToolStripMenuItem.Text = "&Save image of pedigree diagram (BMP)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(277, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomInToolStripMenuItem, Me.ZoomOutToolStripMenuItem, Me.FindToolStripMenuItem, Me.ToolStripSeparator4, Me.ShortenLongLinksToolStripMenuItem, Me.VertcalAlignmentToolStripMenuItem, Me.HighlightTargetToolStripMenuItem, Me.SortLeftToRightToolStripMenuItem, Me.ToolStripSeparator5, Me.CheckForDuplicateIDsToolStripMenuItem, Me.CheckForBisexualityToolStripMenuItem, Me.ToolStripSeparator6, Me.CoancestryToolStripMenuItem, Me.InbreedingCoefficientsToolStripMenuItem, Me.PrunePedigreeToolStripMenuItem, Me.RunBLUPAnalysisToolStripMenuItem, Me.MateSelectionToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'ZoomInToolStripMenuItem
        '
        Me.ZoomInToolStripMenuItem.Name = "ZoomInToolStripMenuItem"
        Me.ZoomInToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ZoomInToolStripMenuItem.Text = "&Zoom In"
        '
        'ZoomOutToolStripMenuItem
        '
        Me.ZoomOutToolStripMenuItem.Name = "ZoomOutToolStripMenuItem"
        Me.ZoomOutToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ZoomOutToolStripMenuItem.Text = "&Zoom Out"
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.FindToolStripMenuItem.Text = "&Find ..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(193, 6)
        '
        'ShortenLongLinksToolStripMenuItem
        '
        Me.ShortenLongLinksToolStripMenuItem.Name = "ShortenLongLinksToolStripMenuItem"
        Me.ShortenLongLinksToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ShortenLongLinksToolStripMenuItem.Text = "&Shorten long links"
        '
        'VertcalAlignmentToolStripMenuItem
        '
        Me.VertcalAlignmentToolStripMenuItem.Name = "VertcalAlignmentToolStripMenuItem"
        Me.VertcalAlignmentToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.VertcalAlignmentToolStripMenuItem.Text = "Vertcal Alignment"
        '
        'HighlightTargetToolStripMenuItem
        '
        Me.HighlightTargetToolStripMenuItem.Name = "HighlightTargetToolStripMenuItem"
        Me.HighlightTargetToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.HighlightTargetToolStripMenuItem.Text = "&Highlight target"
        '
        'SortLeftToRightToolStripMenuItem
        '
        Me.SortLeftToRightToolStripMenuItem.Name = "SortLeftToRightToolStripMenuItem"
        Me.SortLeftToRightToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.SortLeftToRightToolStripMenuItem.Text = "&Sort left to right"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(193, 6)
        '
        'CheckForDuplicateIDsToolStripMenuItem
        '
        Me.CheckForDuplicateIDsToolStripMenuItem.Name = "CheckForDuplicateIDsToolStripMenuItem"
        Me.CheckForDuplicateIDsToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.CheckForDuplicateIDsToolStripMenuItem.Text = "&Check for duplicate IDs"
        '
        'CheckForBisexualityToolStripMenuItem
        '
        Me.CheckForBisexualityToolStripMenuItem.Name = "CheckForBisexualityToolStripMenuItem"
        Me.CheckForBisexualityToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.CheckForBisexualityToolStripMenuItem.Text = "&Check for bisexuality"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(193, 6)
        '
        'CoancestryToolStripMenuItem
        '
        Me.CoancestryToolStripMenuItem.Name = "CoancestryToolStripMenuItem"
        Me.CoancestryToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.CoancestryToolStripMenuItem.Text = "&Coancestry ..."
        '
        'InbreedingCoefficientsToolStripMenuItem
        '
        Me.InbreedingCoefficientsToolStripMenuItem.Name = "InbreedingCoefficientsToolStripMenuItem"
        Me.InbreedingCoefficientsToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.InbreedingCoefficientsToolStripMenuItem.Text = "&Inbreeding coefficients"
        '
        'PrunePedigreeToolStripMenuItem
        '
        Me.PrunePedigreeToolStripMenuItem.Name = "PrunePedigreeToolStripMenuItem"
        Me.PrunePedigreeToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.PrunePedigreeToolStripMenuItem.Text = "Prune Pedigree ..."
        '
        'RunBLUPAnalysisToolStripMenuItem
        '
        Me.RunBLUPAnalysisToolStripMenuItem.Name = "RunBLUPAnalysisToolStripMenuItem"
        Me.RunBLUPAnalysisToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.RunBLUPAnalysisToolStripMenuItem.Text = "&Run BLUP analysis ..."
        '
        'MateSelectionToolStripMenuItem
        '
        Me.MateSelectionToolStripMenuItem.Name = "MateSelectionToolStripMenuItem"
        Me.MateSelectionToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.MateSelectionToolStripMenuItem.Text = "Mate Selection ..."
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DisplayFieldsToolStripMenuItem, Me.InputFileToolStripMenuItem, Me.ReselectProbandToolStripMenuItem, Me.RelativesToolStripMenuItem, Me.AnSireToolStripMenuItem, Me.AnDamToolStripMenuItem, Me.UseTierInfoToolStripMenuItem, Me.HideIndToolStripMenuItem, Me.StatisticsToolStripMenuItem, Me.ColorsToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'DisplayFieldsToolStripMenuItem
        '
        Me.DisplayFieldsToolStripMenuItem.Name = "DisplayFieldsToolStripMenuItem"
        Me.DisplayFieldsToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.DisplayFieldsToolStripMenuItem.Text = "&Display Fields ..."
        '
        'InputFileToolStripMenuItem
        '
        Me.InputFileToolStripMenuItem.Name = "InputFileToolStripMenuItem"
        Me.InputFileToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.InputFileToolStripMenuItem.Text = "&Input file"
        '
        'ReselectProbandToolStripMenuItem
        '
        Me.ReselectProbandToolStripMenuItem.Name = "ReselectProbandToolStripMenuItem"
        Me.ReselectProbandToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ReselectProbandToolStripMenuItem.Text = "Reselect proband"
        '
        'RelativesToolStripMenuItem
        '
        Me.RelativesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemParentsAndProgeny, Me.ToolStripMenuItem2Degree, Me.ToolStripMenuItemNdegree, Me.ToolStripMenuItemAncestors, Me.ToolStripMenuItemDescendants, Me.AncDecToolStripMenuItem, Me.AllRelativesCtrlShiftRightToolStripMenuItem, Me.HoldSelectionsAltToolStripMenuItem})
        Me.RelativesToolStripMenuItem.Name = "RelativesToolStripMenuItem"
        Me.RelativesToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.RelativesToolStripMenuItem.Text = "&Relatives"
        '
        'ToolStripMenuItemParentsAndProgeny
        '
        Me.ToolStripMenuItemParentsAndProgeny.Name = "ToolStripMenuItemParentsAndProgeny"
        Me.ToolStripMenuItemParentsAndProgeny.ShowShortcutKeys = False
        Me.ToolStripMenuItemParentsAndProgeny.Size = New System.Drawing.Size(292, 22)
        Me.ToolStripMenuItemParentsAndProgeny.Text = "&Parents and progeny                Left"
        '
        'ToolStripMenuItem2Degree
        '
        Me.ToolStripMenuItem2Degree.Name = "ToolStripMenuItem2Degree"
        Me.ToolStripMenuItem2Degree.Size = New System.Drawing.Size(292, 22)
        Me.ToolStripMenuItem2Degree.Text = "2nd-degree Realtives              Right"
        '
        'ToolStripMenuItemNdegree
        '
        Me.ToolStripMenuItemNdegree.Name = "ToolStripMenuItemNdegree"
        Me.ToolStripMenuItemNdegree.Size = New System.Drawing.Size(292, 22)
        Me.ToolStripMenuItemNdegree.Text = "'&Nth-degree' relatives         'N'+Left"
        '
        'ToolStripMenuItemAncestors
        '
        Me.ToolStripMenuItemAncestors.Name = "ToolStripMenuItemAncestors"
        Me.ToolStripMenuItemAncestors.ShowShortcutKeys = False
        Me.ToolStripMenuItemAncestors.Size = New System.Drawing.Size(292, 22)
        Me.ToolStripMenuItemAncestors.Text = "&Ancestors                        Shift+Left"
        '
        'ToolStripMenuItemDescendants
        '
        Me.ToolStripMenuItemDescendants.Name = "ToolStripMenuItemDescendants"
        Me.ToolStripMenuItemDescendants.ShowShortcutKeys = False
        Me.ToolStripMenuItemDescendants.Size = New System.Drawing.Size(292, 22)
        Me.ToolStripMenuItemDescendants.Text = "&Descendants                     Ctrl+Left"
        '
        'AncDecToolStripMenuItem
        '
        Me.AncDecToolStripMenuItem.Name = "AncDecToolStripMenuItem"
        Me.AncDecToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.AncDecToolStripMenuItem.Text = "&Anc + Dec               Ctrl+Shift+Left             "
        '
        'AllRelativesCtrlShiftRightToolStripMenuItem
        '
        Me.AllRelativesCtrlShiftRightToolStripMenuItem.Name = "AllRelativesCtrlShiftRightToolStripMenuItem"
        Me.AllRelativesCtrlShiftRightToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.AllRelativesCtrlShiftRightToolStripMenuItem.Text = "&All Relatives           Ctrl+Shift+Right"
        '
        'HoldSelectionsAltToolStripMenuItem
        '
        Me.HoldSelectionsAltToolStripMenuItem.Enabled = False
        Me.HoldSelectionsAltToolStripMenuItem.Name = "HoldSelectionsAltToolStripMenuItem"
        Me.HoldSelectionsAltToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.HoldSelectionsAltToolStripMenuItem.Text = "Hold selections: add ...               Alt"
        '
        'AnSireToolStripMenuItem
        '
        Me.AnSireToolStripMenuItem.CheckOnClick = True
        Me.AnSireToolStripMenuItem.Enabled = False
        Me.AnSireToolStripMenuItem.Name = "AnSireToolStripMenuItem"
        Me.AnSireToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.AnSireToolStripMenuItem.Text = "Annotate sires"
        '
        'AnDamToolStripMenuItem
        '
        Me.AnDamToolStripMenuItem.CheckOnClick = True
        Me.AnDamToolStripMenuItem.Enabled = False
        Me.AnDamToolStripMenuItem.Name = "AnDamToolStripMenuItem"
        Me.AnDamToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.AnDamToolStripMenuItem.Text = "Annotate dams"
        '
        'UseTierInfoToolStripMenuItem
        '
        Me.UseTierInfoToolStripMenuItem.CheckOnClick = True
        Me.UseTierInfoToolStripMenuItem.Enabled = False
        Me.UseTierInfoToolStripMenuItem.Name = "UseTierInfoToolStripMenuItem"
        Me.UseTierInfoToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.UseTierInfoToolStripMenuItem.Text = "Use Tier Info"
        '
        'HideIndToolStripMenuItem
        '
        Me.HideIndToolStripMenuItem.CheckOnClick = True
        Me.HideIndToolStripMenuItem.Enabled = False
        Me.HideIndToolStripMenuItem.Name = "HideIndToolStripMenuItem"
        Me.HideIndToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.HideIndToolStripMenuItem.Text = "Hide nominated individuals"
        '
        'StatisticsToolStripMenuItem
        '
        Me.StatisticsToolStripMenuItem.Name = "StatisticsToolStripMenuItem"
        Me.StatisticsToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.StatisticsToolStripMenuItem.Text = "&Statistics"
        '
        'ColorsToolStripMenuItem
        '
        Me.ColorsToolStripMenuItem.Name = "ColorsToolStripMenuItem"
        Me.ColorsToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ColorsToolStripMenuItem.Text = "&Colors ..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpContentsToolStripMenuItem, Me.AboutPedigreeViewerToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'HelpContentsToolStripMenuItem
        '
        Me.HelpContentsToolStripMenuItem.Name = "HelpContentsToolStripMenuItem"
        Me.HelpContentsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HelpContentsToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.HelpContentsToolStripMenuItem.Text = "Help &Contents"
        '
        'AboutPedigreeViewerToolStripMenuItem
        '
        Me.AboutPedigreeViewerToolStripMenuItem.Name = "AboutPedigreeViewerToolStripMenuItem"
        Me.AboutPedigreeViewerToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.AboutPedigreeViewerToolStripMenuItem.Text = "&About Pedigree Viewer"
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.AutoScroll = True
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.PedPic)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(679, 543)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(679, 592)
        Me.ToolStripContainer1.TabIndex = 3
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.BackColor = System.Drawing.SystemColors.Desktop
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MenuStrip1)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'PedPic
        '
        Me.PedPic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PedPic.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PedPic.Location = New System.Drawing.Point(3, 3)
        Me.PedPic.Name = "PedPic"
        Me.PedPic.Size = New System.Drawing.Size(673, 537)
        Me.PedPic.TabIndex = 0
        Me.PedPic.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButOpenFile, Me.ToolStripButShowDataIn, Me.ToolStripSeparator11, Me.Activitybox, Me.ToolStripSeparator13, Me.ToolStripButChooseFields, Me.ToolStripButFieldKey, Me.ToolStripSeparator9, Me.ToolStripButCollapse, Me.ToolStripButSpread, Me.ToolStripButRefresh, Me.ToolStripButEditMargins, Me.ToolStripButOptimise, Me.ToolStripButDisplayAll, Me.ToolStripButColorMerit, Me.ToolStripButLeft, Me.ToolStripButRight, Me.ToolStripSeparator10, Me.ToolStripButZoom, Me.ToolStripButZoomOut, Me.ToolStripSeparator12, Me.ToolStripButFind, Me.ToolStripSeparator8, Me.ToolStripDropDownButArcs, Me.ToolStripButColors, Me.ToolStripButFont, Me.ToolStripButFontUp, Me.ToolStripButFontDown})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(659, 25)
        Me.ToolStrip1.TabIndex = 2
        '
        'ToolStripButOpenFile
        '
        Me.ToolStripButOpenFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripButOpenFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButOpenFile.Image = CType(resources.GetObject("ToolStripButOpenFile.Image"), System.Drawing.Image)
        Me.ToolStripButOpenFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButOpenFile.Name = "ToolStripButOpenFile"
        Me.ToolStripButOpenFile.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButOpenFile.Text = "Open a pedigree file"
        '
        'ToolStripButShowDataIn
        '
        Me.ToolStripButShowDataIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButShowDataIn.Image = CType(resources.GetObject("ToolStripButShowDataIn.Image"), System.Drawing.Image)
        Me.ToolStripButShowDataIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButShowDataIn.Name = "ToolStripButShowDataIn"
        Me.ToolStripButShowDataIn.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButShowDataIn.Text = "Show the input file reading window"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'Activitybox
        '
        Me.Activitybox.AutoToolTip = True
        Me.Activitybox.BackColor = System.Drawing.SystemColors.Info
        Me.Activitybox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Activitybox.Name = "Activitybox"
        Me.Activitybox.ReadOnly = True
        Me.Activitybox.Size = New System.Drawing.Size(120, 25)
        Me.Activitybox.Text = "No file open"
        Me.Activitybox.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Activitybox.ToolTipText = "Brief status report"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButChooseFields
        '
        Me.ToolStripButChooseFields.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButChooseFields.Image = CType(resources.GetObject("ToolStripButChooseFields.Image"), System.Drawing.Image)
        Me.ToolStripButChooseFields.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButChooseFields.Name = "ToolStripButChooseFields"
        Me.ToolStripButChooseFields.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButChooseFields.Text = "Choose which field(s) to display"
        '
        'ToolStripButFieldKey
        '
        Me.ToolStripButFieldKey.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButFieldKey.Image = CType(resources.GetObject("ToolStripButFieldKey.Image"), System.Drawing.Image)
        Me.ToolStripButFieldKey.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButFieldKey.Name = "ToolStripButFieldKey"
        Me.ToolStripButFieldKey.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButFieldKey.Text = "Show key for fields shown"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButCollapse
        '
        Me.ToolStripButCollapse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButCollapse.Image = CType(resources.GetObject("ToolStripButCollapse.Image"), System.Drawing.Image)
        Me.ToolStripButCollapse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButCollapse.Name = "ToolStripButCollapse"
        Me.ToolStripButCollapse.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButCollapse.Text = "Collapse pedigree left"
        '
        'ToolStripButSpread
        '
        Me.ToolStripButSpread.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButSpread.Image = CType(resources.GetObject("ToolStripButSpread.Image"), System.Drawing.Image)
        Me.ToolStripButSpread.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButSpread.Name = "ToolStripButSpread"
        Me.ToolStripButSpread.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButSpread.Text = "Spread pedigree"
        '
        'ToolStripButRefresh
        '
        Me.ToolStripButRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButRefresh.Image = CType(resources.GetObject("ToolStripButRefresh.Image"), System.Drawing.Image)
        Me.ToolStripButRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButRefresh.Name = "ToolStripButRefresh"
        Me.ToolStripButRefresh.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButRefresh.Text = "Cancel automatic updating of pedigree display"
        '
        'ToolStripButEditMargins
        '
        Me.ToolStripButEditMargins.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButEditMargins.Image = CType(resources.GetObject("ToolStripButEditMargins.Image"), System.Drawing.Image)
        Me.ToolStripButEditMargins.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButEditMargins.Name = "ToolStripButEditMargins"
        Me.ToolStripButEditMargins.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButEditMargins.Text = "Fit pedigree to screen"
        Me.ToolStripButEditMargins.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'ToolStripButOptimise
        '
        Me.ToolStripButOptimise.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButOptimise.Image = CType(resources.GetObject("ToolStripButOptimise.Image"), System.Drawing.Image)
        Me.ToolStripButOptimise.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButOptimise.Name = "ToolStripButOptimise"
        Me.ToolStripButOptimise.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButOptimise.Text = "Optimise pedigree layout"
        '
        'ToolStripButDisplayAll
        '
        Me.ToolStripButDisplayAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButDisplayAll.Image = CType(resources.GetObject("ToolStripButDisplayAll.Image"), System.Drawing.Image)
        Me.ToolStripButDisplayAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButDisplayAll.Name = "ToolStripButDisplayAll"
        Me.ToolStripButDisplayAll.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButDisplayAll.Text = "Display Whole Pedigree"
        '
        'ToolStripButColorMerit
        '
        Me.ToolStripButColorMerit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButColorMerit.Image = CType(resources.GetObject("ToolStripButColorMerit.Image"), System.Drawing.Image)
        Me.ToolStripButColorMerit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButColorMerit.Name = "ToolStripButColorMerit"
        Me.ToolStripButColorMerit.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButColorMerit.Text = "Shade numerical fields on merit"
        '
        'ToolStripButLeft
        '
        Me.ToolStripButLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButLeft.Image = CType(resources.GetObject("ToolStripButLeft.Image"), System.Drawing.Image)
        Me.ToolStripButLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButLeft.Name = "ToolStripButLeft"
        Me.ToolStripButLeft.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButLeft.Text = "ToolStripButton1"
        Me.ToolStripButLeft.ToolTipText = "Move selection left one individual"
        '
        'ToolStripButRight
        '
        Me.ToolStripButRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButRight.Image = CType(resources.GetObject("ToolStripButRight.Image"), System.Drawing.Image)
        Me.ToolStripButRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButRight.Name = "ToolStripButRight"
        Me.ToolStripButRight.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButRight.Text = "ToolStripButton2"
        Me.ToolStripButRight.ToolTipText = "Move selection right one individual"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButZoom
        '
        Me.ToolStripButZoom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButZoom.Image = CType(resources.GetObject("ToolStripButZoom.Image"), System.Drawing.Image)
        Me.ToolStripButZoom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButZoom.Name = "ToolStripButZoom"
        Me.ToolStripButZoom.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButZoom.Text = "Zoom In"
        '
        'ToolStripButZoomOut
        '
        Me.ToolStripButZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButZoomOut.Image = CType(resources.GetObject("ToolStripButZoomOut.Image"), System.Drawing.Image)
        Me.ToolStripButZoomOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButZoomOut.Name = "ToolStripButZoomOut"
        Me.ToolStripButZoomOut.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButZoomOut.Text = "Zoom Out"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButFind
        '
        Me.ToolStripButFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButFind.Image = CType(resources.GetObject("ToolStripButFind.Image"), System.Drawing.Image)
        Me.ToolStripButFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButFind.Name = "ToolStripButFind"
        Me.ToolStripButFind.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButFind.Text = "Find for currently displayed field"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDropDownButArcs
        '
        Me.ToolStripDropDownButArcs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButArcs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLines, Me.ToolStripArcs, Me.ToolStripSomeArcs, Me.NoLinksShownToolStripMenuItem})
        Me.ToolStripDropDownButArcs.Image = CType(resources.GetObject("ToolStripDropDownButArcs.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButArcs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButArcs.Name = "ToolStripDropDownButArcs"
        Me.ToolStripDropDownButArcs.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButArcs.Text = "Draw straight or bent lines"
        '
        'ToolStripLines
        '
        Me.ToolStripLines.Name = "ToolStripLines"
        Me.ToolStripLines.Size = New System.Drawing.Size(213, 22)
        Me.ToolStripLines.Text = "Draw only straight lines"
        '
        'ToolStripArcs
        '
        Me.ToolStripArcs.Name = "ToolStripArcs"
        Me.ToolStripArcs.Size = New System.Drawing.Size(213, 22)
        Me.ToolStripArcs.Text = "Draw arcs"
        '
        'ToolStripSomeArcs
        '
        Me.ToolStripSomeArcs.Name = "ToolStripSomeArcs"
        Me.ToolStripSomeArcs.Size = New System.Drawing.Size(213, 22)
        Me.ToolStripSomeArcs.Text = "Use arcs only to jump tiers"
        '
        'NoLinksShownToolStripMenuItem
        '
        Me.NoLinksShownToolStripMenuItem.Name = "NoLinksShownToolStripMenuItem"
        Me.NoLinksShownToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.NoLinksShownToolStripMenuItem.Text = "No links shown"
        '
        'ToolStripButColors
        '
        Me.ToolStripButColors.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButColors.Image = CType(resources.GetObject("ToolStripButColors.Image"), System.Drawing.Image)
        Me.ToolStripButColors.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButColors.Name = "ToolStripButColors"
        Me.ToolStripButColors.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButColors.Text = "Change screen and/or printing colors"
        '
        'ToolStripButFont
        '
        Me.ToolStripButFont.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButFont.Image = CType(resources.GetObject("ToolStripButFont.Image"), System.Drawing.Image)
        Me.ToolStripButFont.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButFont.Name = "ToolStripButFont"
        Me.ToolStripButFont.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButFont.Text = "Change screen font"
        '
        'ToolStripButFontUp
        '
        Me.ToolStripButFontUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButFontUp.Image = CType(resources.GetObject("ToolStripButFontUp.Image"), System.Drawing.Image)
        Me.ToolStripButFontUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButFontUp.Name = "ToolStripButFontUp"
        Me.ToolStripButFontUp.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButFontUp.Text = "Increase screen font size"
        '
        'ToolStripButFontDown
        '
        Me.ToolStripButFontDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButFontDown.Image = CType(resources.GetObject("ToolStripButFontDown.Image"), System.Drawing.Image)
        Me.ToolStripButFontDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButFontDown.Name = "ToolStripButFontDown"
        Me.ToolStripButFontDown.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButFontDown.Text = "Decrease screen font size"
        '
        'SaveAPartpedigreeToolStripMenuItem
        '
        Me.SaveAPartpedigreeToolStripMenuItem.Name = "SaveAPartpedigreeToolStripMenuItem"
        Me.SaveAPartpedigreeToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.SaveAPartpedigreeToolStripMenuItem.Text = "&Save the currently displayed part-pedigree"
        '
        'Pedigree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(679, 592)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Pedigree"
        Me.Text = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        CType(Me.PedPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents PedPic As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents OpenPedDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenGedcomFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveSequentialIDFiletxtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveSequentialIDFilecsvToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomInToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShortenLongLinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VertcalAlignmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HighlightTargetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SortLeftToRightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckForDuplicateIDsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForBisexualityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CoancestryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InbreedingCoefficientsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunBLUPAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InputFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelativesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemParentsAndProgeny As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemNdegree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemAncestors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemDescendants As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutPedigreeViewerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButOpenFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents Activitybox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripButCollapse As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButSpread As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButDisplayAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButZoom As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButZoomOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButFind As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButEditMargins As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButColorMerit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButOptimise As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDropDownButArcs As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripLines As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripArcs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSomeArcs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButShowDataIn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButChooseFields As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButFieldKey As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButLeft As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButRight As System.Windows.Forms.ToolStripButton
    Friend WithEvents ReselectProbandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AncDecToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllRelativesCtrlShiftRightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2Degree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontScreenDialog As System.Windows.Forms.FontDialog
    Friend WithEvents ToolStripButFont As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButFontUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButFontDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButColors As System.Windows.Forms.ToolStripButton
    Friend WithEvents AnSireToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnDamToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UseTierInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideIndToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents HoldSelectionsAltToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MateSelectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoLinksShownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveBitmapFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrunePedigreeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisplayFieldsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAPartpedigreeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
