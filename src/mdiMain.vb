' Declares the controls of the main form as fields: the menu strip and its menu items, three tool
' strips with their buttons, a tooltip component and separators, plus a few form-level settings.
' Every control field is Friend WithEvents, so any method with a matching Handles clause is hooked
' to the control's events whenever a control instance is assigned to the field. The Imports line
' only brings the printing namespace's types into scope for the class. The DesignerGenerated
' attribute marks the class as one the Windows Forms Designer maintains.
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mdiMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from any code in the same assembly, not just this form;
    ''' WithEvents means that assigning a new instance to the field moves Handles-clause handlers
    ''' from the old instance to the new one, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These window-arrangement items are plain field declarations; until a control instance is
    ''' assigned, each field is Nothing and using it throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents ArrangeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A ToolTip is a component rather than a control: it shows tips only for controls registered
    ''' with SetToolTip, while tool strip items use their own ToolTipText property.
    ''' </summary>
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' ToolStrip1 is one of three tool strips declared here, the others being FileToolStrip and
    ''' EditToolStrip; which buttons each strip holds depends on its Items collection, not on the
    ''' order of these declarations.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' Print, print preview and print setup items sit beside the printing namespace import, which
    ''' lets printing types be written without the System.Drawing.Printing qualifier.
    ''' </summary>
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' MenuStrip1 is the single MenuStrip field; the top-level items FileMenu, EditMenu, ViewMenu,
    ''' ToolsMenu, WaveformMenu, WindowsMenu and HelpMenu are separate ToolStripMenuItem fields.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents EditMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Six waveform menu item fields are declared, namely Sine, Triangle, Square, Ramp, Sinc and
    ''' ExpRise, while the toolbar below declares nine waveform buttons.
    ''' </summary>
    Friend WithEvents WaveformMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TriangleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SquareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RampToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SincToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpRiseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Hand, Pen and Line are ToolStripButton fields; whether they act as exclusive modes depends
    ''' on their Checked and CheckOnClick settings, which are not part of these declarations.
    ''' </summary>
    Friend WithEvents HandToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents LineToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Waveform buttons Sine through DC are declared as nine separate fields; each raises its own
    ''' Click event, so one Handles clause may list several of them to share a handler.
    ''' </summary>
    Friend WithEvents SineToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SquareToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TriangleToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RampToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SincToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExpRiseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExpFallToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NoiseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DCToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' SendToAFG, ImportAFG and Setup are the last three buttons declared in this group, after
    ''' ToolStripSeparator9.
    ''' </summary>
    Friend WithEvents SendToAFGToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImportAFGToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SetupToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' ImportAFG and SendOut also exist as menu items, so menu and toolbar paths to the same action
    ''' are separate controls with separate events.
    ''' </summary>
    Friend WithEvents ImportAFGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SendOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The four direction items are declared together between ToolStripSeparator16 and
    ''' ToolStripSeparator17.
    ''' </summary>
    Friend WithEvents LeftToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PeriodOrNumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Applications, ResponseWithGDS and AppOptions are separate menu item fields, with
    ''' ToolStripSeparator18 declared between them.
    ''' </summary>
    Friend WithEvents ApplicationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResponseWithGDSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AppOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' FileToolStrip holds the New, Open, Save and Print buttons as separate fields from the
    ''' matching File menu items, so enabling or disabling one does not affect the other.
    ''' </summary>
    Friend WithEvents FileToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' EditToolStrip declares Cut, Copy, Paste, Undo and Redo buttons that duplicate the Edit menu
    ''' items as independent controls.
    ''' </summary>
    Friend WithEvents EditToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents CutToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PasteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents UndoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RedoToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' This is the last control field; it sits after the edit toolbar buttons rather than with the
    ''' other menu items.
    ''' </summary>
    Friend WithEvents ChineseTraditionalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    'Declarations
    Private m_ChildFormNumber As Integer

    ''' <summary>
    ''' Dim at class level declares a Private field; as a String it stays Nothing until first
    ''' assigned, so code that builds a path from it must handle that case.
    ''' </summary>
    Dim FileFolder As String    'Most recently used directory for file actions

    'System preferences or defaults
    Dim SRate As Double                       'Machine sample rate for points calculation
    ''' <summary>
    ''' Long is a 64-bit integer, and like the other numeric fields this one starts at 0 until set.
    ''' </summary>
    Dim WaveStart As Long                     'Waveform define vertical start value
    ''' <summary>
    ''' Stored as a whole-number Long, so any fractional length is truncated or rounded when
    ''' assigned, depending on the conversion used.
    ''' </summary>
    Dim WaveLength As Long                    'Waveform define horizontal length value

    'Misc objects

End Class
