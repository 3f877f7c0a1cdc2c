<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.btnDrawLine = New System.Windows.Forms.ToolStripButton
        Me.btnDrawTrend = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.toolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnUndo = New System.Windows.Forms.ToolStripDropDownButton
        Me.UndoLastLineMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearAllLinesMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearAllSpiralsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.UndoLastZoomMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.btnCrop = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ThickSimpleLinesMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ThickTrendLinesMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ThickSpiralMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.SpiralColorMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.TrendLineColorMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.SimpleLineColorMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.btnLine = New System.Windows.Forms.ToolStripButton
        Me.btnCircle = New System.Windows.Forms.ToolStripButton
        Me.btnSpiral = New System.Windows.Forms.ToolStripButton
        Me.btnTrend = New System.Windows.Forms.ToolStripButton
        Me.btnSave = New System.Windows.Forms.ToolStripButton
        Me.btnPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.HomePageMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.FeedbackMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.OvalShape1 = New Microsoft.VisualBasic.PowerPacks.OvalShape
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(24, 6)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(24, 4)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'btnDrawLine
        '
        Me.btnDrawLine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDrawLine.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDrawLine.Name = "btnDrawLine"
        Me.btnDrawLine.Size = New System.Drawing.Size(24, 4)
        Me.btnDrawLine.Text = "ToolStripButton1"
        '
        'btnDrawTrend
        '
        Me.btnDrawTrend.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDrawTrend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDrawTrend.Name = "btnDrawTrend"
        Me.btnDrawTrend.Size = New System.Drawing.Size(24, 20)
        Me.btnDrawTrend.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(24, 6)
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(24, 6)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(24, 6)
        '
        'TrackBar1
        '
        Me.TrackBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBar1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TrackBar1.Location = New System.Drawing.Point(868, 250)
        Me.TrackBar1.Maximum = 15
        Me.TrackBar1.Minimum = 1
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBar1.Size = New System.Drawing.Size(45, 281)
        Me.TrackBar1.TabIndex = 4
        Me.TrackBar1.Value = 1
        Me.TrackBar1.Visible = False
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(33, 6)
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(33, 6)
        '
        'toolStripSeparator7
        '
        Me.toolStripSeparator7.Name = "toolStripSeparator7"
        Me.toolStripSeparator7.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripSeparator5, Me.btnUndo, Me.btnCrop, Me.toolStripSeparator8, Me.ToolStripDropDownButton3, Me.ToolStripDropDownButton1, Me.ToolStripSeparator6, Me.btnLine, Me.btnCircle, Me.btnSpiral, Me.btnTrend, Me.toolStripSeparator4, Me.btnSave, Me.btnPrint, Me.toolStripSeparator7, Me.ToolStripDropDownButton2, Me.ToolStripSeparator9})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(915, 192)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(35, 338)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnUndo
        '
        Me.btnUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnUndo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoLastLineMenu, Me.ClearAllLinesMenu, Me.ClearAllSpiralsMenu, Me.UndoLastZoomMenu})
        Me.btnUndo.Image = My.Resources.Resources.Cancel
        Me.btnUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(33, 20)
        Me.btnUndo.Text = "Clear / Undo"
        '
        'UndoLastLineMenu
        '
        Me.UndoLastLineMenu.Name = "UndoLastLineMenu"
        Me.UndoLastLineMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoLastLineMenu.Size = New System.Drawing.Size(217, 22)
        Me.UndoLastLineMenu.Text = "Undo Last Line"
        '
        'ClearAllLinesMenu
        '
        Me.ClearAllLinesMenu.Name = "ClearAllLinesMenu"
        Me.ClearAllLinesMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ClearAllLinesMenu.Size = New System.Drawing.Size(217, 22)
        Me.ClearAllLinesMenu.Text = "Clear all"
        '
        'ClearAllSpiralsMenu
        '
        Me.ClearAllSpiralsMenu.Name = "ClearAllSpiralsMenu"
        Me.ClearAllSpiralsMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ClearAllSpiralsMenu.Size = New System.Drawing.Size(217, 22)
        Me.ClearAllSpiralsMenu.Text = "Clear all Spirals"
        Me.ClearAllSpiralsMenu.Visible = False
        '
        'UndoLastZoomMenu
        '
        Me.UndoLastZoomMenu.Name = "UndoLastZoomMenu"
        Me.UndoLastZoomMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.UndoLastZoomMenu.Size = New System.Drawing.Size(217, 22)
        Me.UndoLastZoomMenu.Text = "Undo Last Zoom"
        '
        'btnCrop
        '
        Me.btnCrop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCrop.Image = CType(resources.GetObject("btnCrop.Image"), System.Drawing.Image)
        Me.btnCrop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCrop.Name = "btnCrop"
        Me.btnCrop.Size = New System.Drawing.Size(33, 20)
        Me.btnCrop.Text = "Crop"
        '
        'toolStripSeparator8
        '
        Me.toolStripSeparator8.Name = "toolStripSeparator8"
        Me.toolStripSeparator8.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ThickSimpleLinesMenu, Me.ThickTrendLinesMenu, Me.ThickSpiralMenu})
        Me.ToolStripDropDownButton3.Image = My.Resources.Resources.Thickness
        Me.ToolStripDropDownButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Size = New System.Drawing.Size(33, 20)
        Me.ToolStripDropDownButton3.Text = "Line Thickness"
        '
        'ThickSimpleLinesMenu
        '
        Me.ThickSimpleLinesMenu.CheckOnClick = True
        Me.ThickSimpleLinesMenu.Name = "ThickSimpleLinesMenu"
        Me.ThickSimpleLinesMenu.Size = New System.Drawing.Size(182, 22)
        Me.ThickSimpleLinesMenu.Text = "Thicker Simple Lines "
        '
        'ThickTrendLinesMenu
        '
        Me.ThickTrendLinesMenu.CheckOnClick = True
        Me.ThickTrendLinesMenu.Name = "ThickTrendLinesMenu"
        Me.ThickTrendLinesMenu.Size = New System.Drawing.Size(182, 22)
        Me.ThickTrendLinesMenu.Text = "Thicker Trend Lines"
        '
        'ThickSpiralMenu
        '
        Me.ThickSpiralMenu.CheckOnClick = True
        Me.ThickSpiralMenu.Name = "ThickSpiralMenu"
        Me.ThickSpiralMenu.Size = New System.Drawing.Size(182, 22)
        Me.ThickSpiralMenu.Text = "Thicker Arcs"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpiralColorMenu, Me.TrendLineColorMenu, Me.SimpleLineColorMenu})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripDropDownButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(33, 25)
        Me.ToolStripDropDownButton1.Text = "Line Color"
        Me.ToolStripDropDownButton1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SpiralColorMenu
        '
        Me.SpiralColorMenu.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpiralColorMenu.Name = "SpiralColorMenu"
        Me.SpiralColorMenu.Size = New System.Drawing.Size(181, 22)
        Me.SpiralColorMenu.Text = "Arc Color"
        '
        'TrendLineColorMenu
        '
        Me.TrendLineColorMenu.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrendLineColorMenu.Name = "TrendLineColorMenu"
        Me.TrendLineColorMenu.Size = New System.Drawing.Size(181, 22)
        Me.TrendLineColorMenu.Text = "Trend LineColor"
        '
        'SimpleLineColorMenu
        '
        Me.SimpleLineColorMenu.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleLineColorMenu.Name = "SimpleLineColorMenu"
        Me.SimpleLineColorMenu.Size = New System.Drawing.Size(181, 22)
        Me.SimpleLineColorMenu.Text = "Simple Line Color"
        '
        'btnLine
        '
        Me.btnLine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnLine.Image = My.Resources.Resources.SimpleLines
        Me.btnLine.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLine.Name = "btnLine"
        Me.btnLine.Size = New System.Drawing.Size(33, 20)
        Me.btnLine.Text = "Draw a Simple Line"
        '
        'btnCircle
        '
        Me.btnCircle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnCircle.Image = My.Resources.Resources.SimpleLines
        Me.btnCircle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCircle.Name = "btnCircle"
        Me.btnCircle.Size = New System.Drawing.Size(33, 17)
        Me.btnCircle.Text = "oO"
        Me.btnCircle.ToolTipText = "Draw Fib Arcs"
        '
        'btnSpiral
        '
        Me.btnSpiral.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSpiral.Image = CType(resources.GetObject("btnSpiral.Image"), System.Drawing.Image)
        Me.btnSpiral.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSpiral.Name = "btnSpiral"
        Me.btnSpiral.Size = New System.Drawing.Size(33, 20)
        Me.btnSpiral.Text = "Draw a Spiral"
        Me.btnSpiral.Visible = False
        '
        'btnTrend
        '
        Me.btnTrend.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTrend.Image = My.Resources.Resources.TrendLines
        Me.btnTrend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTrend.Name = "btnTrend"
        Me.btnTrend.Size = New System.Drawing.Size(33, 20)
        Me.btnTrend.Text = "Draw Trend Lines"
        '
        'btnSave
        '
        Me.btnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(33, 20)
        Me.btnSave.Text = "Save"
        '
        'btnPrint
        '
        Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(33, 20)
        Me.btnPrint.Text = "Print Screen"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HomePageMenu, Me.FeedbackMenu, Me.AboutMenu})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(33, 20)
        Me.ToolStripDropDownButton2.Text = "Help"
        '
        'HomePageMenu
        '
        Me.HomePageMenu.Name = "HomePageMenu"
        Me.HomePageMenu.Size = New System.Drawing.Size(203, 22)
        Me.HomePageMenu.Text = "Home Page"
        '
        'FeedbackMenu
        '
        Me.FeedbackMenu.Name = "FeedbackMenu"
        Me.FeedbackMenu.Size = New System.Drawing.Size(203, 22)
        Me.FeedbackMenu.Text = "Feedback and Questions"
        '
        'AboutMenu
        '
        Me.AboutMenu.Name = "AboutMenu"
        Me.AboutMenu.Size = New System.Drawing.Size(203, 22)
        Me.AboutMenu.Text = "About"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(33, 6)
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.OvalShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(961, 536)
        Me.ShapeContainer1.TabIndex = 5
        Me.ShapeContainer1.TabStop = False
        '
        'OvalShape1
        '
        Me.OvalShape1.BorderColor = System.Drawing.Color.Transparent
        Me.OvalShape1.FillColor = System.Drawing.Color.White
        Me.OvalShape1.FillGradientColor = System.Drawing.Color.WhiteSmoke
        Me.OvalShape1.FillGradientStyle = Microsoft.VisualBasic.PowerPacks.FillGradientStyle.ForwardDiagonal
        Me.OvalShape1.Location = New System.Drawing.Point(1, 2)
        Me.OvalShape1.Name = "OvalShape1"
        Me.OvalShape1.Size = New System.Drawing.Size(8, 8)
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(961, 536)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Form1"
        Me.Text = "Current Chart"
        Me.TransparencyKey = System.Drawing.Color.Red
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents btnDrawLine As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDrawTrend As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ThickSimpleLinesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThickTrendLinesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThickSpiralMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents SpiralColorMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrendLineColorMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SimpleLineColorMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnLine As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSpiral As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTrend As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents HomePageMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeedbackMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents btnCrop As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnUndo As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents UndoLastLineMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearAllLinesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearAllSpiralsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoLastZoomMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents OvalShape1 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents btnCircle As System.Windows.Forms.ToolStripButton

End Class
