Partial Class mdiMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdiMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportAFGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.SendOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CursorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.LineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WaveformMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.SineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SquareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TriangleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RampToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SincToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExpRiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExpFallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NoiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NormalNoiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GaussianNoiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RayleighNoiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DigitalSignalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NRZLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NRZIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BipolarAMIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PseudoternaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ManchesterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DifferentialManchesterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DigitalRS232ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WaveFormToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.ZoomInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZoomOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.LeftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.GridlinesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.PeriodOrNumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SubtractToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MultiplyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.AbsoluteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InvertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MirrorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExpandToFitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigIOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GPIBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RS232ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.USBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MachineSampleRateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ApplicationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResponseWithGDSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.AppOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAFGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChineseSimplifiedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChineseTraditionalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.NewWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ZoomInToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ZoomOutToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ViewAllToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.LeftToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.RightToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.UpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DownToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HandToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.WaveFormToolsToolStrip = New System.Windows.Forms.ToolStrip
        Me.PenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.LineToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.SineToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SquareToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.TriangleToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.RampToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SincToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ExpRiseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ExpFallToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.NoiseToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DCToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.SendToAFGToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ImportAFGToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SetupToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.FileToolStrip = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.EditToolStrip = New System.Windows.Forms.ToolStrip
        Me.CutToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PasteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.UndoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.RedoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.CursorToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ClearToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SelectedToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel
        Me.ActiveFormToolStripLabel = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.SelectedXToolStripTextBox = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.SelectedXLengthToolStripTextBox = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.SelectedYToolStripTextBox = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel
        Me.SelectedYStopToolStripTextBox = New System.Windows.Forms.ToolStripTextBox
        Me.ViewToSelectedToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.SelectToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel
        Me.GotoCursorToolStripTextBox = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel
        Me.CursorVerticalValueToolStripLabel = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator
        Me.GoToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.WaveFormToolsToolStrip.SuspendLayout()
        Me.FileToolStrip.SuspendLayout()
        Me.EditToolStrip.SuspendLayout()
        Me.SelectedToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.EditMenu, Me.WaveformMenu, Me.ViewMenu, Me.ToolStripMenuItem1, Me.SetupToolStripMenuItem, Me.ApplicationsToolStripMenuItem, Me.ToolsMenu, Me.WindowsMenu, Me.HelpMenu})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1028, 25)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator4, Me.ImportAFGToolStripMenuItem, Me.ToolStripSeparator3, Me.SendOutToolStripMenuItem, Me.ToolStripSeparator13, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintSetupToolStripMenuItem, Me.ToolStripSeparator5, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(53, 21)
        Me.FileMenu.Text = "File(&F)"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.NewToolStripMenuItem.Text = "New(&N)"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.OpenToolStripMenuItem.Text = "Open(&O)..."
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.SaveToolStripMenuItem.Text = "Save(&S)"
        Me.SaveToolStripMenuItem.Visible = False
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save as(&A)..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(243, 6)
        '
        'ImportAFGToolStripMenuItem
        '
        Me.ImportAFGToolStripMenuItem.Name = "ImportAFGToolStripMenuItem"
        Me.ImportAFGToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.ImportAFGToolStripMenuItem.Text = "Import Instrument Waveform"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(243, 6)
        '
        'SendOutToolStripMenuItem
        '
        Me.SendOutToolStripMenuItem.Name = "SendOutToolStripMenuItem"
        Me.SendOutToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.SendOutToolStripMenuItem.Text = "Sending to Instrument"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(243, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.PrintToolStripMenuItem.Text = "Print(&P)"
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Preview(&V)"
        '
        'PrintSetupToolStripMenuItem
        '
        Me.PrintSetupToolStripMenuItem.Name = "PrintSetupToolStripMenuItem"
        Me.PrintSetupToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.PrintSetupToolStripMenuItem.Text = "Page Setup..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(243, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.ExitToolStripMenuItem.Text = "Exit(&X)"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ToolStripSeparator6, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.CursorToolStripMenuItem, Me.ToolStripSeparator7, Me.ClearAllToolStripMenuItem, Me.SelectAllToolStripMenuItem, Me.ToolStripSeparator10, Me.LineToolStripMenuItem, Me.PenToolStripMenuItem})
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(57, 21)
        Me.EditMenu.Text = "Edit(&E)"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.UndoToolStripMenuItem.Text = "Undo(&U)"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.RedoToolStripMenuItem.Text = "Redo(&R)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(186, 6)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CutToolStripMenuItem.Text = "Cut(&T)"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CopyToolStripMenuItem.Text = "Copy(&C)"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.PasteToolStripMenuItem.Text = "Paste(&P)"
        '
        'CursorToolStripMenuItem
        '
        Me.CursorToolStripMenuItem.Checked = True
        Me.CursorToolStripMenuItem.CheckOnClick = True
        Me.CursorToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CursorToolStripMenuItem.Name = "CursorToolStripMenuItem"
        Me.CursorToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CursorToolStripMenuItem.Text = "Cursor"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(186, 6)
        '
        'ClearAllToolStripMenuItem
        '
        Me.ClearAllToolStripMenuItem.Name = "ClearAllToolStripMenuItem"
        Me.ClearAllToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ClearAllToolStripMenuItem.Text = "Clear All"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All(&A)"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(186, 6)
        '
        'LineToolStripMenuItem
        '
        Me.LineToolStripMenuItem.CheckOnClick = True
        Me.LineToolStripMenuItem.Name = "LineToolStripMenuItem"
        Me.LineToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.LineToolStripMenuItem.Text = "Line"
        '
        'PenToolStripMenuItem
        '
        Me.PenToolStripMenuItem.CheckOnClick = True
        Me.PenToolStripMenuItem.Name = "PenToolStripMenuItem"
        Me.PenToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.PenToolStripMenuItem.Text = "Draw"
        '
        'WaveformMenu
        '
        Me.WaveformMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SineToolStripMenuItem, Me.SquareToolStripMenuItem, Me.TriangleToolStripMenuItem, Me.RampToolStripMenuItem, Me.SincToolStripMenuItem, Me.ExpRiseToolStripMenuItem, Me.ExpFallToolStripMenuItem, Me.NoiseToolStripMenuItem, Me.DCToolStripMenuItem, Me.DigitalSignalToolStripMenuItem})
        Me.WaveformMenu.Name = "WaveformMenu"
        Me.WaveformMenu.Size = New System.Drawing.Size(102, 21)
        Me.WaveformMenu.Text = "Waveforms(&R)"
        '
        'SineToolStripMenuItem
        '
        Me.SineToolStripMenuItem.Name = "SineToolStripMenuItem"
        Me.SineToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SineToolStripMenuItem.Text = "Sine"
        '
        'SquareToolStripMenuItem
        '
        Me.SquareToolStripMenuItem.Name = "SquareToolStripMenuItem"
        Me.SquareToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SquareToolStripMenuItem.Text = "Square"
        '
        'TriangleToolStripMenuItem
        '
        Me.TriangleToolStripMenuItem.Name = "TriangleToolStripMenuItem"
        Me.TriangleToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.TriangleToolStripMenuItem.Text = "Triangle"
        '
        'RampToolStripMenuItem
        '
        Me.RampToolStripMenuItem.Name = "RampToolStripMenuItem"
        Me.RampToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.RampToolStripMenuItem.Text = "Ramp"
        '
        'SincToolStripMenuItem
        '
        Me.SincToolStripMenuItem.Name = "SincToolStripMenuItem"
        Me.SincToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SincToolStripMenuItem.Text = "Sinc"
        '
        'ExpRiseToolStripMenuItem
        '
        Me.ExpRiseToolStripMenuItem.Name = "ExpRiseToolStripMenuItem"
        Me.ExpRiseToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExpRiseToolStripMenuItem.Text = "Exp Rise"
        '
        'ExpFallToolStripMenuItem
        '
        Me.ExpFallToolStripMenuItem.Name = "ExpFallToolStripMenuItem"
        Me.ExpFallToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExpFallToolStripMenuItem.Text = "Exp Fall"
        '
        'NoiseToolStripMenuItem
        '
        Me.NoiseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NormalNoiseToolStripMenuItem, Me.GaussianNoiseToolStripMenuItem, Me.RayleighNoiseToolStripMenuItem})
        Me.NoiseToolStripMenuItem.Name = "NoiseToolStripMenuItem"
        Me.NoiseToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NoiseToolStripMenuItem.Text = "Noise ..."
        '
        'NormalNoiseToolStripMenuItem
        '
        Me.NormalNoiseToolStripMenuItem.Name = "NormalNoiseToolStripMenuItem"
        Me.NormalNoiseToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.NormalNoiseToolStripMenuItem.Text = "Uniform"
        '
        'GaussianNoiseToolStripMenuItem
        '
        Me.GaussianNoiseToolStripMenuItem.Name = "GaussianNoiseToolStripMenuItem"
        Me.GaussianNoiseToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.GaussianNoiseToolStripMenuItem.Text = "Gaussian"
        '
        'RayleighNoiseToolStripMenuItem
        '
        Me.RayleighNoiseToolStripMenuItem.Name = "RayleighNoiseToolStripMenuItem"
        Me.RayleighNoiseToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.RayleighNoiseToolStripMenuItem.Text = "Rayleigh"
        '
        'DCToolStripMenuItem
        '
        Me.DCToolStripMenuItem.Name = "DCToolStripMenuItem"
        Me.DCToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DCToolStripMenuItem.Text = "DC"
        '
        'DigitalSignalToolStripMenuItem
        '
        Me.DigitalSignalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NRZLToolStripMenuItem, Me.NRZIToolStripMenuItem, Me.BipolarAMIToolStripMenuItem, Me.PseudoternaryToolStripMenuItem, Me.ManchesterToolStripMenuItem, Me.DifferentialManchesterToolStripMenuItem, Me.DigitalRS232ToolStripMenuItem})
        Me.DigitalSignalToolStripMenuItem.Name = "DigitalSignalToolStripMenuItem"
        Me.DigitalSignalToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DigitalSignalToolStripMenuItem.Text = "Digital Signal"
        '
        'NRZLToolStripMenuItem
        '
        Me.NRZLToolStripMenuItem.Name = "NRZLToolStripMenuItem"
        Me.NRZLToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.NRZLToolStripMenuItem.Text = "NRZ-L"
        '
        'NRZIToolStripMenuItem
        '
        Me.NRZIToolStripMenuItem.Name = "NRZIToolStripMenuItem"
        Me.NRZIToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.NRZIToolStripMenuItem.Text = "NRZI"
        '
        'BipolarAMIToolStripMenuItem
        '
        Me.BipolarAMIToolStripMenuItem.Name = "BipolarAMIToolStripMenuItem"
        Me.BipolarAMIToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.BipolarAMIToolStripMenuItem.Text = "Bipolar-AMI"
        '
        'PseudoternaryToolStripMenuItem
        '
        Me.PseudoternaryToolStripMenuItem.Name = "PseudoternaryToolStripMenuItem"
        Me.PseudoternaryToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.PseudoternaryToolStripMenuItem.Text = "Pseudoternary"
        '
        'ManchesterToolStripMenuItem
        '
        Me.ManchesterToolStripMenuItem.Name = "ManchesterToolStripMenuItem"
        Me.ManchesterToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.ManchesterToolStripMenuItem.Text = "Manchester"
        '
        'DifferentialManchesterToolStripMenuItem
        '
        Me.DifferentialManchesterToolStripMenuItem.Name = "DifferentialManchesterToolStripMenuItem"
        Me.DifferentialManchesterToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.DifferentialManchesterToolStripMenuItem.Text = "Differential Manchester"
        '
        'DigitalRS232ToolStripMenuItem
        '
        Me.DigitalRS232ToolStripMenuItem.Name = "DigitalRS232ToolStripMenuItem"
        Me.DigitalRS232ToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.DigitalRS232ToolStripMenuItem.Text = "RS232"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ToolBarToolStripMenuItem, Me.WaveFormToolsToolStripMenuItem, Me.StatusBarToolStripMenuItem, Me.ToolStripSeparator14, Me.ZoomInToolStripMenuItem, Me.ZoomOutToolStripMenuItem, Me.ViewSelectedToolStripMenuItem, Me.ViewAllToolStripMenuItem, Me.ToolStripSeparator16, Me.LeftToolStripMenuItem, Me.RightToolStripMenuItem, Me.UpToolStripMenuItem, Me.DownToolStripMenuItem, Me.HandToolStripMenuItem, Me.ToolStripSeparator2, Me.GridlinesToolStripMenuItem, Me.ToolStripSeparator17, Me.PeriodOrNumberToolStripMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(63, 21)
        Me.ViewMenu.Text = "View(&V)"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.Checked = True
        Me.FileToolStripMenuItem.CheckOnClick = True
        Me.FileToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.FileToolStripMenuItem.Text = "File Tools Palette(&F)"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Checked = True
        Me.EditToolStripMenuItem.CheckOnClick = True
        Me.EditToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.EditToolStripMenuItem.Text = "Edit Tools Palette(&E)"
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.ToolBarToolStripMenuItem.Text = "View Tools Palette(&G)"
        '
        'WaveFormToolsToolStripMenuItem
        '
        Me.WaveFormToolsToolStripMenuItem.Checked = True
        Me.WaveFormToolsToolStripMenuItem.CheckOnClick = True
        Me.WaveFormToolsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.WaveFormToolsToolStripMenuItem.Name = "WaveFormToolsToolStripMenuItem"
        Me.WaveFormToolsToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.WaveFormToolsToolStripMenuItem.Text = "Waveform Tools Palette(&V)"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.StatusBarToolStripMenuItem.Text = "Status Palette(&S)"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(228, 6)
        '
        'ZoomInToolStripMenuItem
        '
        Me.ZoomInToolStripMenuItem.Name = "ZoomInToolStripMenuItem"
        Me.ZoomInToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.ZoomInToolStripMenuItem.Text = "Zoom In"
        '
        'ZoomOutToolStripMenuItem
        '
        Me.ZoomOutToolStripMenuItem.Name = "ZoomOutToolStripMenuItem"
        Me.ZoomOutToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.ZoomOutToolStripMenuItem.Text = "Zoom Out"
        '
        'ViewSelectedToolStripMenuItem
        '
        Me.ViewSelectedToolStripMenuItem.Name = "ViewSelectedToolStripMenuItem"
        Me.ViewSelectedToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.ViewSelectedToolStripMenuItem.Text = "View Selected"
        Me.ViewSelectedToolStripMenuItem.Visible = False
        '
        'ViewAllToolStripMenuItem
        '
        Me.ViewAllToolStripMenuItem.Name = "ViewAllToolStripMenuItem"
        Me.ViewAllToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.ViewAllToolStripMenuItem.Text = "View All"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(228, 6)
        '
        'LeftToolStripMenuItem
        '
        Me.LeftToolStripMenuItem.Name = "LeftToolStripMenuItem"
        Me.LeftToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.LeftToolStripMenuItem.Text = "Move Left"
        '
        'RightToolStripMenuItem
        '
        Me.RightToolStripMenuItem.Name = "RightToolStripMenuItem"
        Me.RightToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.RightToolStripMenuItem.Text = "Move Right"
        '
        'UpToolStripMenuItem
        '
        Me.UpToolStripMenuItem.Name = "UpToolStripMenuItem"
        Me.UpToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.UpToolStripMenuItem.Text = "Move Up"
        '
        'DownToolStripMenuItem
        '
        Me.DownToolStripMenuItem.Name = "DownToolStripMenuItem"
        Me.DownToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.DownToolStripMenuItem.Text = "Move Down"
        '
        'HandToolStripMenuItem
        '
        Me.HandToolStripMenuItem.Name = "HandToolStripMenuItem"
        Me.HandToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.HandToolStripMenuItem.Text = "Hand"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(228, 6)
        '
        'GridlinesToolStripMenuItem
        '
        Me.GridlinesToolStripMenuItem.Name = "GridlinesToolStripMenuItem"
        Me.GridlinesToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.GridlinesToolStripMenuItem.Text = "Gridlines"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(228, 6)
        '
        'PeriodOrNumberToolStripMenuItem
        '
        Me.PeriodOrNumberToolStripMenuItem.Name = "PeriodOrNumberToolStripMenuItem"
        Me.PeriodOrNumberToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.PeriodOrNumberToolStripMenuItem.Text = "Period or Number"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToolStripMenuItem, Me.SubtractToolStripMenuItem, Me.MultiplyToolStripMenuItem, Me.ToolStripMenuItem2, Me.AbsoluteToolStripMenuItem, Me.InvertToolStripMenuItem, Me.MirrorToolStripMenuItem, Me.ExpandToFitToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(70, 21)
        Me.ToolStripMenuItem1.Text = "Math(&M)"
        '
        'AddToolStripMenuItem
        '
        Me.AddToolStripMenuItem.Name = "AddToolStripMenuItem"
        Me.AddToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.AddToolStripMenuItem.Text = "Add..."
        '
        'SubtractToolStripMenuItem
        '
        Me.SubtractToolStripMenuItem.Name = "SubtractToolStripMenuItem"
        Me.SubtractToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.SubtractToolStripMenuItem.Text = "Subtract..."
        '
        'MultiplyToolStripMenuItem
        '
        Me.MultiplyToolStripMenuItem.Name = "MultiplyToolStripMenuItem"
        Me.MultiplyToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.MultiplyToolStripMenuItem.Text = "Multiply..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(152, 6)
        '
        'AbsoluteToolStripMenuItem
        '
        Me.AbsoluteToolStripMenuItem.Name = "AbsoluteToolStripMenuItem"
        Me.AbsoluteToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.AbsoluteToolStripMenuItem.Text = "Absolute"
        '
        'InvertToolStripMenuItem
        '
        Me.InvertToolStripMenuItem.Name = "InvertToolStripMenuItem"
        Me.InvertToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.InvertToolStripMenuItem.Text = "Invert"
        '
        'MirrorToolStripMenuItem
        '
        Me.MirrorToolStripMenuItem.Name = "MirrorToolStripMenuItem"
        Me.MirrorToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.MirrorToolStripMenuItem.Text = "Mirror"
        '
        'ExpandToFitToolStripMenuItem
        '
        Me.ExpandToFitToolStripMenuItem.Name = "ExpandToFitToolStripMenuItem"
        Me.ExpandToFitToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ExpandToFitToolStripMenuItem.Text = "Expand To Fit"
        '
        'SetupToolStripMenuItem
        '
        Me.SetupToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigIOToolStripMenuItem, Me.MachineSampleRateToolStripMenuItem})
        Me.SetupToolStripMenuItem.Name = "SetupToolStripMenuItem"
        Me.SetupToolStripMenuItem.Size = New System.Drawing.Size(68, 21)
        Me.SetupToolStripMenuItem.Text = "Setup(&S)"
        '
        'ConfigIOToolStripMenuItem
        '
        Me.ConfigIOToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GPIBToolStripMenuItem, Me.RS232ToolStripMenuItem, Me.USBToolStripMenuItem, Me.ToolStripSeparator25, Me.OptionsToolStripMenuItem})
        Me.ConfigIOToolStripMenuItem.Name = "ConfigIOToolStripMenuItem"
        Me.ConfigIOToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ConfigIOToolStripMenuItem.Text = "Config I/O ..."
        '
        'GPIBToolStripMenuItem
        '
        Me.GPIBToolStripMenuItem.CheckOnClick = True
        Me.GPIBToolStripMenuItem.Name = "GPIBToolStripMenuItem"
        Me.GPIBToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.GPIBToolStripMenuItem.Text = "GPIB"
        '
        'RS232ToolStripMenuItem
        '
        Me.RS232ToolStripMenuItem.CheckOnClick = True
        Me.RS232ToolStripMenuItem.Name = "RS232ToolStripMenuItem"
        Me.RS232ToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.RS232ToolStripMenuItem.Text = "RS232"
        '
        'USBToolStripMenuItem
        '
        Me.USBToolStripMenuItem.Name = "USBToolStripMenuItem"
        Me.USBToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.USBToolStripMenuItem.Text = "USB"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(146, 6)
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.OptionsToolStripMenuItem.Text = "Options...(&O)"
        '
        'MachineSampleRateToolStripMenuItem
        '
        Me.MachineSampleRateToolStripMenuItem.Name = "MachineSampleRateToolStripMenuItem"
        Me.MachineSampleRateToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.MachineSampleRateToolStripMenuItem.Text = "Machine Sample Rate"
        '
        'ApplicationsToolStripMenuItem
        '
        Me.ApplicationsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResponseWithGDSToolStripMenuItem, Me.ToolStripSeparator18, Me.AppOptionsToolStripMenuItem, Me.SelectAFGToolStripMenuItem, Me.LanguageToolStripMenuItem})
        Me.ApplicationsToolStripMenuItem.Name = "ApplicationsToolStripMenuItem"
        Me.ApplicationsToolStripMenuItem.Size = New System.Drawing.Size(107, 21)
        Me.ApplicationsToolStripMenuItem.Text = "Applications(&A)"
        '
        'ResponseWithGDSToolStripMenuItem
        '
        Me.ResponseWithGDSToolStripMenuItem.Name = "ResponseWithGDSToolStripMenuItem"
        Me.ResponseWithGDSToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ResponseWithGDSToolStripMenuItem.Text = "Response (With GDS)"
        Me.ResponseWithGDSToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(197, 6)
        Me.ToolStripSeparator18.Visible = False
        '
        'AppOptionsToolStripMenuItem
        '
        Me.AppOptionsToolStripMenuItem.Name = "AppOptionsToolStripMenuItem"
        Me.AppOptionsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AppOptionsToolStripMenuItem.Text = "Options ..."
        Me.AppOptionsToolStripMenuItem.Visible = False
        '
        'SelectAFGToolStripMenuItem
        '
        Me.SelectAFGToolStripMenuItem.Name = "SelectAFGToolStripMenuItem"
        Me.SelectAFGToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SelectAFGToolStripMenuItem.Text = "Select Instrument"
        '
        'LanguageToolStripMenuItem
        '
        Me.LanguageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnglishToolStripMenuItem, Me.ChineseSimplifiedToolStripMenuItem, Me.ChineseTraditionalToolStripMenuItem})
        Me.LanguageToolStripMenuItem.Name = "LanguageToolStripMenuItem"
        Me.LanguageToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.LanguageToolStripMenuItem.Text = "Language"
        Me.LanguageToolStripMenuItem.Visible = False
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        Me.EnglishToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.EnglishToolStripMenuItem.Text = "English"
        '
        'ChineseSimplifiedToolStripMenuItem
        '
        Me.ChineseSimplifiedToolStripMenuItem.Name = "ChineseSimplifiedToolStripMenuItem"
        Me.ChineseSimplifiedToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ChineseSimplifiedToolStripMenuItem.Text = "Chinese(Simplified)"
        '
        'ChineseTraditionalToolStripMenuItem
        '
        Me.ChineseTraditionalToolStripMenuItem.Name = "ChineseTraditionalToolStripMenuItem"
        Me.ChineseTraditionalToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ChineseTraditionalToolStripMenuItem.Text = "Chinese(Traditional)"
        Me.ChineseTraditionalToolStripMenuItem.Visible = False
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem8})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(67, 21)
        Me.ToolsMenu.Text = "Tools(&T)"
        Me.ToolsMenu.Visible = False
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(203, 22)
        Me.ToolStripMenuItem4.Text = "Remote Control Panel"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(200, 6)
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewWindowToolStripMenuItem, Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(87, 21)
        Me.WindowsMenu.Text = "Window(&W)"
        '
        'NewWindowToolStripMenuItem
        '
        Me.NewWindowToolStripMenuItem.Name = "NewWindowToolStripMenuItem"
        Me.NewWindowToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.NewWindowToolStripMenuItem.Text = "New Widow(&N)"
        Me.NewWindowToolStripMenuItem.Visible = False
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.CascadeToolStripMenuItem.Text = "Cascade(&C)"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.TileVerticalToolStripMenuItem.Text = "Tile Vertical(&V)"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "Tile Horizontal(&H)"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.CloseAllToolStripMenuItem.Text = "Close All(&L)"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ArrangeIconsToolStripMenuItem.Text = "Arrange Icons(&A)"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(64, 21)
        Me.HelpMenu.Text = "Help(&H)"
        Me.HelpMenu.Visible = False
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        Me.ContentsToolStripMenuItem.Visible = False
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.IndexToolStripMenuItem.Text = "Index(&I)"
        Me.IndexToolStripMenuItem.Visible = False
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.SearchToolStripMenuItem.Text = "Search(&S)..."
        Me.SearchToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(174, 6)
        Me.ToolStripSeparator8.Visible = False
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.AboutToolStripMenuItem.Text = "About(&A)..."
        Me.AboutToolStripMenuItem.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomInToolStripButton, Me.ZoomOutToolStripButton, Me.ViewAllToolStripButton, Me.LeftToolStripButton, Me.RightToolStripButton, Me.UpToolStripButton, Me.DownToolStripButton, Me.HandToolStripButton})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 25)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(1028, 39)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip"
        '
        'ZoomInToolStripButton
        '
        Me.ZoomInToolStripButton.BackColor = System.Drawing.Color.White
        Me.ZoomInToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ZoomInToolStripButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.ZoomInToolStripButton.Image = CType(resources.GetObject("ZoomInToolStripButton.Image"), System.Drawing.Image)
        Me.ZoomInToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.ZoomInToolStripButton.Name = "ZoomInToolStripButton"
        Me.ZoomInToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.ZoomInToolStripButton.Text = "Zoom In"
        Me.ZoomInToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ZoomOutToolStripButton
        '
        Me.ZoomOutToolStripButton.BackColor = System.Drawing.Color.White
        Me.ZoomOutToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ZoomOutToolStripButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.ZoomOutToolStripButton.Image = CType(resources.GetObject("ZoomOutToolStripButton.Image"), System.Drawing.Image)
        Me.ZoomOutToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.ZoomOutToolStripButton.Name = "ZoomOutToolStripButton"
        Me.ZoomOutToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.ZoomOutToolStripButton.Text = "Zoom Out"
        Me.ZoomOutToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ViewAllToolStripButton
        '
        Me.ViewAllToolStripButton.BackColor = System.Drawing.Color.White
        Me.ViewAllToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ViewAllToolStripButton.Image = CType(resources.GetObject("ViewAllToolStripButton.Image"), System.Drawing.Image)
        Me.ViewAllToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.ViewAllToolStripButton.Name = "ViewAllToolStripButton"
        Me.ViewAllToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.ViewAllToolStripButton.Text = "View All"
        Me.ViewAllToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'LeftToolStripButton
        '
        Me.LeftToolStripButton.BackColor = System.Drawing.Color.White
        Me.LeftToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.LeftToolStripButton.Image = CType(resources.GetObject("LeftToolStripButton.Image"), System.Drawing.Image)
        Me.LeftToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.LeftToolStripButton.Name = "LeftToolStripButton"
        Me.LeftToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.LeftToolStripButton.Text = "Move Left"
        Me.LeftToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RightToolStripButton
        '
        Me.RightToolStripButton.BackColor = System.Drawing.Color.White
        Me.RightToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RightToolStripButton.Image = CType(resources.GetObject("RightToolStripButton.Image"), System.Drawing.Image)
        Me.RightToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.RightToolStripButton.Name = "RightToolStripButton"
        Me.RightToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.RightToolStripButton.Text = "Move Right"
        '
        'UpToolStripButton
        '
        Me.UpToolStripButton.BackColor = System.Drawing.Color.White
        Me.UpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.UpToolStripButton.Image = CType(resources.GetObject("UpToolStripButton.Image"), System.Drawing.Image)
        Me.UpToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.UpToolStripButton.Name = "UpToolStripButton"
        Me.UpToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.UpToolStripButton.Text = "Move Up"
        '
        'DownToolStripButton
        '
        Me.DownToolStripButton.BackColor = System.Drawing.Color.White
        Me.DownToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DownToolStripButton.Image = CType(resources.GetObject("DownToolStripButton.Image"), System.Drawing.Image)
        Me.DownToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.DownToolStripButton.Name = "DownToolStripButton"
        Me.DownToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.DownToolStripButton.Text = "Move Down"
        '
        'HandToolStripButton
        '
        Me.HandToolStripButton.BackColor = System.Drawing.Color.White
        Me.HandToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HandToolStripButton.Image = CType(resources.GetObject("HandToolStripButton.Image"), System.Drawing.Image)
        Me.HandToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.HandToolStripButton.Name = "HandToolStripButton"
        Me.HandToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.HandToolStripButton.Text = "Hand"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDocument1
        '
        Me.PrintDocument1.OriginAtMargins = True
        '
        'WaveFormToolsToolStrip
        '
        Me.WaveFormToolsToolStrip.BackColor = System.Drawing.Color.White
        Me.WaveFormToolsToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.WaveFormToolsToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PenToolStripButton, Me.LineToolStripButton, Me.ToolStripSeparator12, Me.SineToolStripButton, Me.SquareToolStripButton, Me.TriangleToolStripButton, Me.RampToolStripButton, Me.SincToolStripButton, Me.ExpRiseToolStripButton, Me.ExpFallToolStripButton, Me.NoiseToolStripButton, Me.DCToolStripButton, Me.ToolStripSeparator9, Me.SendToAFGToolStripButton, Me.ImportAFGToolStripButton, Me.SetupToolStripButton})
        Me.WaveFormToolsToolStrip.Location = New System.Drawing.Point(0, 64)
        Me.WaveFormToolsToolStrip.Name = "WaveFormToolsToolStrip"
        Me.WaveFormToolsToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.WaveFormToolsToolStrip.Size = New System.Drawing.Size(1028, 39)
        Me.WaveFormToolsToolStrip.TabIndex = 11
        Me.WaveFormToolsToolStrip.Text = "ToolStrip2"
        '
        'PenToolStripButton
        '
        Me.PenToolStripButton.BackColor = System.Drawing.Color.White
        Me.PenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PenToolStripButton.Image = CType(resources.GetObject("PenToolStripButton.Image"), System.Drawing.Image)
        Me.PenToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.PenToolStripButton.Name = "PenToolStripButton"
        Me.PenToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.PenToolStripButton.Text = "Draw"
        Me.PenToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'LineToolStripButton
        '
        Me.LineToolStripButton.BackColor = System.Drawing.Color.White
        Me.LineToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.LineToolStripButton.Image = CType(resources.GetObject("LineToolStripButton.Image"), System.Drawing.Image)
        Me.LineToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.LineToolStripButton.Name = "LineToolStripButton"
        Me.LineToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.LineToolStripButton.Text = "Line"
        Me.LineToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.BackColor = System.Drawing.Color.White
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 39)
        '
        'SineToolStripButton
        '
        Me.SineToolStripButton.BackColor = System.Drawing.Color.White
        Me.SineToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SineToolStripButton.Image = CType(resources.GetObject("SineToolStripButton.Image"), System.Drawing.Image)
        Me.SineToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.SineToolStripButton.Name = "SineToolStripButton"
        Me.SineToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.SineToolStripButton.Text = "Sine"
        Me.SineToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SquareToolStripButton
        '
        Me.SquareToolStripButton.BackColor = System.Drawing.Color.White
        Me.SquareToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SquareToolStripButton.Image = CType(resources.GetObject("SquareToolStripButton.Image"), System.Drawing.Image)
        Me.SquareToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.SquareToolStripButton.Name = "SquareToolStripButton"
        Me.SquareToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.SquareToolStripButton.Text = "Square"
        Me.SquareToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TriangleToolStripButton
        '
        Me.TriangleToolStripButton.BackColor = System.Drawing.Color.White
        Me.TriangleToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TriangleToolStripButton.Image = CType(resources.GetObject("TriangleToolStripButton.Image"), System.Drawing.Image)
        Me.TriangleToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.TriangleToolStripButton.Name = "TriangleToolStripButton"
        Me.TriangleToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.TriangleToolStripButton.Text = "Triangle"
        Me.TriangleToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RampToolStripButton
        '
        Me.RampToolStripButton.BackColor = System.Drawing.Color.White
        Me.RampToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RampToolStripButton.Image = CType(resources.GetObject("RampToolStripButton.Image"), System.Drawing.Image)
        Me.RampToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.RampToolStripButton.Name = "RampToolStripButton"
        Me.RampToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.RampToolStripButton.Text = "Ramp"
        Me.RampToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SincToolStripButton
        '
        Me.SincToolStripButton.BackColor = System.Drawing.Color.White
        Me.SincToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SincToolStripButton.Image = CType(resources.GetObject("SincToolStripButton.Image"), System.Drawing.Image)
        Me.SincToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.SincToolStripButton.Name = "SincToolStripButton"
        Me.SincToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.SincToolStripButton.Text = "Sinc"
        Me.SincToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ExpRiseToolStripButton
        '
        Me.ExpRiseToolStripButton.BackColor = System.Drawing.Color.White
        Me.ExpRiseToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ExpRiseToolStripButton.Image = CType(resources.GetObject("ExpRiseToolStripButton.Image"), System.Drawing.Image)
        Me.ExpRiseToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.ExpRiseToolStripButton.Name = "ExpRiseToolStripButton"
        Me.ExpRiseToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.ExpRiseToolStripButton.Text = "Exp Rise"
        Me.ExpRiseToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ExpFallToolStripButton
        '
        Me.ExpFallToolStripButton.BackColor = System.Drawing.Color.White
        Me.ExpFallToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ExpFallToolStripButton.Image = CType(resources.GetObject("ExpFallToolStripButton.Image"), System.Drawing.Image)
        Me.ExpFallToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.ExpFallToolStripButton.Name = "ExpFallToolStripButton"
        Me.ExpFallToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.ExpFallToolStripButton.Text = "Exp Fall"
        Me.ExpFallToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'NoiseToolStripButton
        '
        Me.NoiseToolStripButton.BackColor = System.Drawing.Color.White
        Me.NoiseToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NoiseToolStripButton.Image = CType(resources.GetObject("NoiseToolStripButton.Image"), System.Drawing.Image)
        Me.NoiseToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.NoiseToolStripButton.Name = "NoiseToolStripButton"
        Me.NoiseToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.NoiseToolStripButton.Text = "Noise"
        '
        'DCToolStripButton
        '
        Me.DCToolStripButton.BackColor = System.Drawing.Color.White
        Me.DCToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DCToolStripButton.Image = CType(resources.GetObject("DCToolStripButton.Image"), System.Drawing.Image)
        Me.DCToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.DCToolStripButton.Name = "DCToolStripButton"
        Me.DCToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.DCToolStripButton.Text = "DC"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.BackColor = System.Drawing.Color.White
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'SendToAFGToolStripButton
        '
        Me.SendToAFGToolStripButton.BackColor = System.Drawing.Color.White
        Me.SendToAFGToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SendToAFGToolStripButton.Image = CType(resources.GetObject("SendToAFGToolStripButton.Image"), System.Drawing.Image)
        Me.SendToAFGToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.SendToAFGToolStripButton.Name = "SendToAFGToolStripButton"
        Me.SendToAFGToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.SendToAFGToolStripButton.Text = "Sending to Instrument"
        '
        'ImportAFGToolStripButton
        '
        Me.ImportAFGToolStripButton.BackColor = System.Drawing.Color.White
        Me.ImportAFGToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ImportAFGToolStripButton.Image = CType(resources.GetObject("ImportAFGToolStripButton.Image"), System.Drawing.Image)
        Me.ImportAFGToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.ImportAFGToolStripButton.Name = "ImportAFGToolStripButton"
        Me.ImportAFGToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.ImportAFGToolStripButton.Text = "Import Instrument Waveform"
        '
        'SetupToolStripButton
        '
        Me.SetupToolStripButton.BackColor = System.Drawing.Color.White
        Me.SetupToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SetupToolStripButton.Image = CType(resources.GetObject("SetupToolStripButton.Image"), System.Drawing.Image)
        Me.SetupToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.SetupToolStripButton.Name = "SetupToolStripButton"
        Me.SetupToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.SetupToolStripButton.Text = "Setup"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'FileToolStrip
        '
        Me.FileToolStrip.BackColor = System.Drawing.Color.White
        Me.FileToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.FileToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.ToolStripSeparator1, Me.PrintToolStripButton})
        Me.FileToolStrip.Location = New System.Drawing.Point(0, 103)
        Me.FileToolStrip.Name = "FileToolStrip"
        Me.FileToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.FileToolStrip.Size = New System.Drawing.Size(1028, 39)
        Me.FileToolStrip.TabIndex = 13
        Me.FileToolStrip.Text = "ToolStrip2"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.BackColor = System.Drawing.Color.White
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.NewToolStripButton.Text = "New"
        Me.NewToolStripButton.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.NewToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.BackColor = System.Drawing.Color.White
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.OpenToolStripButton.Text = "Open"
        Me.OpenToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.BackColor = System.Drawing.Color.White
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.SaveToolStripButton.Text = "Save As..."
        Me.SaveToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.BackColor = System.Drawing.Color.White
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.BackColor = System.Drawing.Color.White
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.PrintToolStripButton.Text = "Print"
        Me.PrintToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'EditToolStrip
        '
        Me.EditToolStrip.BackColor = System.Drawing.Color.White
        Me.EditToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.EditToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripButton, Me.CopyToolStripButton, Me.PasteToolStripButton, Me.UndoToolStripButton, Me.RedoToolStripButton, Me.ToolStripSeparator11, Me.CursorToolStripButton, Me.ClearToolStripButton})
        Me.EditToolStrip.Location = New System.Drawing.Point(0, 142)
        Me.EditToolStrip.Name = "EditToolStrip"
        Me.EditToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.EditToolStrip.Size = New System.Drawing.Size(1028, 39)
        Me.EditToolStrip.TabIndex = 14
        Me.EditToolStrip.Text = "ToolStrip2"
        '
        'CutToolStripButton
        '
        Me.CutToolStripButton.BackColor = System.Drawing.Color.White
        Me.CutToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CutToolStripButton.Image = CType(resources.GetObject("CutToolStripButton.Image"), System.Drawing.Image)
        Me.CutToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.CutToolStripButton.Name = "CutToolStripButton"
        Me.CutToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.CutToolStripButton.Text = "Cut"
        Me.CutToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.BackColor = System.Drawing.Color.White
        Me.CopyToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CopyToolStripButton.Image = CType(resources.GetObject("CopyToolStripButton.Image"), System.Drawing.Image)
        Me.CopyToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.CopyToolStripButton.Text = "Copy"
        Me.CopyToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PasteToolStripButton
        '
        Me.PasteToolStripButton.BackColor = System.Drawing.Color.White
        Me.PasteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PasteToolStripButton.Image = CType(resources.GetObject("PasteToolStripButton.Image"), System.Drawing.Image)
        Me.PasteToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.PasteToolStripButton.Name = "PasteToolStripButton"
        Me.PasteToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.PasteToolStripButton.Text = "Past"
        Me.PasteToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'UndoToolStripButton
        '
        Me.UndoToolStripButton.BackColor = System.Drawing.Color.White
        Me.UndoToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.UndoToolStripButton.Image = CType(resources.GetObject("UndoToolStripButton.Image"), System.Drawing.Image)
        Me.UndoToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.UndoToolStripButton.Name = "UndoToolStripButton"
        Me.UndoToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.UndoToolStripButton.Text = "Undo"
        Me.UndoToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RedoToolStripButton
        '
        Me.RedoToolStripButton.BackColor = System.Drawing.Color.White
        Me.RedoToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RedoToolStripButton.Image = CType(resources.GetObject("RedoToolStripButton.Image"), System.Drawing.Image)
        Me.RedoToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.RedoToolStripButton.Name = "RedoToolStripButton"
        Me.RedoToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.RedoToolStripButton.Text = "Redo"
        Me.RedoToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 39)
        '
        'CursorToolStripButton
        '
        Me.CursorToolStripButton.BackColor = System.Drawing.Color.White
        Me.CursorToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CursorToolStripButton.Image = CType(resources.GetObject("CursorToolStripButton.Image"), System.Drawing.Image)
        Me.CursorToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.CursorToolStripButton.Name = "CursorToolStripButton"
        Me.CursorToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.CursorToolStripButton.Text = "Cursor"
        Me.CursorToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ClearToolStripButton
        '
        Me.ClearToolStripButton.BackColor = System.Drawing.Color.White
        Me.ClearToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ClearToolStripButton.Image = CType(resources.GetObject("ClearToolStripButton.Image"), System.Drawing.Image)
        Me.ClearToolStripButton.ImageTransparentColor = System.Drawing.Color.Violet
        Me.ClearToolStripButton.Name = "ClearToolStripButton"
        Me.ClearToolStripButton.Size = New System.Drawing.Size(36, 36)
        Me.ClearToolStripButton.Text = "Clear"
        Me.ClearToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SelectedToolStrip
        '
        Me.SelectedToolStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SelectedToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel6, Me.ActiveFormToolStripLabel, Me.ToolStripSeparator15, Me.ToolStripLabel1, Me.ToolStripLabel2, Me.SelectedXToolStripTextBox, Me.ToolStripSeparator21, Me.ToolStripLabel4, Me.SelectedXLengthToolStripTextBox, Me.ToolStripSeparator19, Me.ToolStripLabel3, Me.SelectedYToolStripTextBox, Me.ToolStripSeparator20, Me.ToolStripLabel5, Me.SelectedYStopToolStripTextBox, Me.ViewToSelectedToolStripButton, Me.ToolStripSeparator22, Me.SelectToolStripButton, Me.ToolStripSeparator23, Me.ToolStripLabel7, Me.GotoCursorToolStripTextBox, Me.ToolStripLabel8, Me.CursorVerticalValueToolStripLabel, Me.ToolStripSeparator24, Me.GoToolStripButton})
        Me.SelectedToolStrip.Location = New System.Drawing.Point(0, 654)
        Me.SelectedToolStrip.Name = "SelectedToolStrip"
        Me.SelectedToolStrip.Size = New System.Drawing.Size(1028, 25)
        Me.SelectedToolStrip.TabIndex = 16
        Me.SelectedToolStrip.Text = "ToolStrip2"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(79, 22)
        Me.ToolStripLabel6.Text = "Active Form:"
        '
        'ActiveFormToolStripLabel
        '
        Me.ActiveFormToolStripLabel.Name = "ActiveFormToolStripLabel"
        Me.ActiveFormToolStripLabel.Size = New System.Drawing.Size(99, 22)
        Me.ActiveFormToolStripLabel.Text = "ToolStripLabel7"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(60, 22)
        Me.ToolStripLabel1.Text = "Selected:"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripLabel2.Size = New System.Drawing.Size(101, 22)
        Me.ToolStripLabel2.Text = "Horizontal start:"
        Me.ToolStripLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SelectedXToolStripTextBox
        '
        Me.SelectedXToolStripTextBox.Name = "SelectedXToolStripTextBox"
        Me.SelectedXToolStripTextBox.Size = New System.Drawing.Size(60, 25)
        ' Mono sizes a tool strip's text box to its text; the limits keep the designed width.
        Me.SelectedXToolStripTextBox.TextBox.MinimumSize = New System.Drawing.Size(60, 0)
        Me.SelectedXToolStripTextBox.TextBox.MaximumSize = New System.Drawing.Size(60, 0)
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.AutoSize = False
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(49, 22)
        Me.ToolStripLabel4.Text = "Length:"
        Me.ToolStripLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SelectedXLengthToolStripTextBox
        '
        Me.SelectedXLengthToolStripTextBox.Name = "SelectedXLengthToolStripTextBox"
        Me.SelectedXLengthToolStripTextBox.Size = New System.Drawing.Size(60, 25)
        Me.SelectedXLengthToolStripTextBox.TextBox.MinimumSize = New System.Drawing.Size(60, 0)
        Me.SelectedXLengthToolStripTextBox.TextBox.MaximumSize = New System.Drawing.Size(60, 0)
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.AutoSize = False
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(12, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(72, 22)
        Me.ToolStripLabel3.Text = "Vertical Lo:"
        Me.ToolStripLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SelectedYToolStripTextBox
        '
        Me.SelectedYToolStripTextBox.Name = "SelectedYToolStripTextBox"
        Me.SelectedYToolStripTextBox.Size = New System.Drawing.Size(50, 25)
        Me.SelectedYToolStripTextBox.TextBox.MinimumSize = New System.Drawing.Size(50, 0)
        Me.SelectedYToolStripTextBox.TextBox.MaximumSize = New System.Drawing.Size(50, 0)
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.AutoSize = False
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(12, 25)
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripLabel5.Text = "Hi:"
        Me.ToolStripLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SelectedYStopToolStripTextBox
        '
        Me.SelectedYStopToolStripTextBox.Name = "SelectedYStopToolStripTextBox"
        Me.SelectedYStopToolStripTextBox.Size = New System.Drawing.Size(50, 25)
        Me.SelectedYStopToolStripTextBox.TextBox.MinimumSize = New System.Drawing.Size(50, 0)
        Me.SelectedYStopToolStripTextBox.TextBox.MaximumSize = New System.Drawing.Size(50, 0)
        '
        'ViewToSelectedToolStripButton
        '
        Me.ViewToSelectedToolStripButton.AutoToolTip = False
        Me.ViewToSelectedToolStripButton.BackColor = System.Drawing.Color.Yellow
        Me.ViewToSelectedToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ViewToSelectedToolStripButton.Image = CType(resources.GetObject("ViewToSelectedToolStripButton.Image"), System.Drawing.Image)
        Me.ViewToSelectedToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ViewToSelectedToolStripButton.Name = "ViewToSelectedToolStripButton"
        Me.ViewToSelectedToolStripButton.Size = New System.Drawing.Size(39, 22)
        Me.ViewToSelectedToolStripButton.Text = "View"
        Me.ViewToSelectedToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(6, 25)
        '
        'SelectToolStripButton
        '
        Me.SelectToolStripButton.BackColor = System.Drawing.Color.Blue
        Me.SelectToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SelectToolStripButton.ForeColor = System.Drawing.Color.White
        Me.SelectToolStripButton.Image = CType(resources.GetObject("SelectToolStripButton.Image"), System.Drawing.Image)
        Me.SelectToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SelectToolStripButton.Name = "SelectToolStripButton"
        Me.SelectToolStripButton.Size = New System.Drawing.Size(46, 22)
        Me.SelectToolStripButton.Text = "Select"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripLabel7.Text = "Cursor Addr.:"
        '
        'GotoCursorToolStripTextBox
        '
        Me.GotoCursorToolStripTextBox.AutoSize = False
        Me.GotoCursorToolStripTextBox.Name = "GotoCursorToolStripTextBox"
        Me.GotoCursorToolStripTextBox.Size = New System.Drawing.Size(50, 25)
        Me.GotoCursorToolStripTextBox.TextBox.MinimumSize = New System.Drawing.Size(50, 0)
        Me.GotoCursorToolStripTextBox.TextBox.MaximumSize = New System.Drawing.Size(50, 0)
        '
        'ToolStripLabel8
        '
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        Me.ToolStripLabel8.Size = New System.Drawing.Size(38, 17)
        Me.ToolStripLabel8.Text = "Data:"
        '
        'CursorVerticalValueToolStripLabel
        '
        Me.CursorVerticalValueToolStripLabel.AutoSize = False
        Me.CursorVerticalValueToolStripLabel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CursorVerticalValueToolStripLabel.Name = "CursorVerticalValueToolStripLabel"
        Me.CursorVerticalValueToolStripLabel.Size = New System.Drawing.Size(50, 22)
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(6, 25)
        '
        'GoToolStripButton
        '
        Me.GoToolStripButton.BackColor = System.Drawing.Color.Red
        Me.GoToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.GoToolStripButton.ForeColor = System.Drawing.Color.White
        Me.GoToolStripButton.Image = CType(resources.GetObject("GoToolStripButton.Image"), System.Drawing.Image)
        Me.GoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GoToolStripButton.Name = "GoToolStripButton"
        Me.GoToolStripButton.Size = New System.Drawing.Size(29, 21)
        Me.GoToolStripButton.Text = "Go"
        '
        'mdiMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 679)
        Me.Controls.Add(Me.SelectedToolStrip)
        Me.Controls.Add(Me.EditToolStrip)
        Me.Controls.Add(Me.FileToolStrip)
        Me.Controls.Add(Me.WaveFormToolsToolStrip)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "mdiMain"
        Me.Text = "MDIParent1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.WaveFormToolsToolStrip.ResumeLayout(False)
        Me.WaveFormToolsToolStrip.PerformLayout()
        Me.FileToolStrip.ResumeLayout(False)
        Me.FileToolStrip.PerformLayout()
        Me.EditToolStrip.ResumeLayout(False)
        Me.EditToolStrip.PerformLayout()
        Me.SelectedToolStrip.ResumeLayout(False)
        Me.SelectedToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
