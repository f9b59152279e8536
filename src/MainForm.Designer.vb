<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.SerialPort = New System.IO.Ports.SerialPort(Me.components)
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBarSaveCsv = New System.Windows.Forms.ToolStripProgressBar()
        Me.ImageListButton = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveCsvToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoudnessStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrawToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MoveFirstToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveLastToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ThresholdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LabelIntegrated = New System.Windows.Forms.Label()
        Me.LabelMomentary = New System.Windows.Forms.Label()
        Me.LabelShortTerm = New System.Windows.Forms.Label()
        Me.TextBoxIntegrated = New System.Windows.Forms.TextBox()
        Me.TextBoxMomentary = New System.Windows.Forms.TextBox()
        Me.TextBoxShortTerm = New System.Windows.Forms.TextBox()
        Me.LabelTime = New System.Windows.Forms.Label()
        Me.GroupBoxLoudness = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToolTipButton = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonOpen = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonSaveAs = New System.Windows.Forms.Button()
        Me.ButtonConfig = New System.Windows.Forms.Button()
        Me.ButtonIntegratedReset = New System.Windows.Forms.Button()
        Me.ButtonIntegratedPause = New System.Windows.Forms.Button()
        Me.ButtonSaveCsv = New System.Windows.Forms.Button()
        Me.ButtonMoveFirst = New System.Windows.Forms.Button()
        Me.ButtonMoveLast = New System.Windows.Forms.Button()
        Me.ButtonIntegratedStart = New System.Windows.Forms.Button()
        Me.ButtonDataCollect = New System.Windows.Forms.Button()
        Me.LabelTimeLeft = New System.Windows.Forms.Label()
        Me.LabelTimeRight = New System.Windows.Forms.Label()
        Me.ButtonOpenThreshold = New System.Windows.Forms.Button()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.GroupBoxLoudness.SuspendLayout()
        Me.SuspendLayout()
        '
        'SerialPort
        '
        Me.SerialPort.BaudRate = 19200
        Me.SerialPort.Parity = System.IO.Ports.Parity.Even
        Me.SerialPort.ReadBufferSize = 1024
        Me.SerialPort.RtsEnable = True
        '
        'Chart1
        '
        Me.Chart1.BorderlineColor = System.Drawing.Color.Black
        ChartArea3.AxisX.Crossing = -1.7976931348623157E+308R
        ChartArea3.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea3.AxisX.InterlacedColor = System.Drawing.Color.White
        ChartArea3.AxisX.Interval = 1.0R
        ChartArea3.AxisX.IsLabelAutoFit = False
        ChartArea3.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea3.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea3.AxisX.LabelStyle.Enabled = False
        ChartArea3.AxisX.LabelStyle.Interval = 100.0R
        ChartArea3.AxisX.LabelStyle.IntervalOffset = 0R
        ChartArea3.AxisX.LabelStyle.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea3.AxisX.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea3.AxisX.MajorGrid.Interval = 100.0R
        ChartArea3.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea3.AxisX.MajorTickMark.Enabled = False
        ChartArea3.AxisX.Maximum = 600.0R
        ChartArea3.AxisX.MaximumAutoSize = 100.0!
        ChartArea3.AxisX.Minimum = 0R
        ChartArea3.AxisX.MinorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea3.AxisX.MinorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
        ChartArea3.AxisX.ScrollBar.BackColor = System.Drawing.Color.Silver
        ChartArea3.AxisX.ScrollBar.ButtonColor = System.Drawing.Color.White
        ChartArea3.AxisX.ScrollBar.ButtonStyle = System.Windows.Forms.DataVisualization.Charting.ScrollBarButtonStyles.SmallScroll
        ChartArea3.AxisX.ScrollBar.LineColor = System.Drawing.Color.Black
        ChartArea3.AxisX2.InterlacedColor = System.Drawing.Color.White
        ChartArea3.AxisX2.LabelStyle.Enabled = False
        ChartArea3.AxisY.Crossing = -1.7976931348623157E+308R
        ChartArea3.AxisY.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea3.AxisY.InterlacedColor = System.Drawing.Color.White
        ChartArea3.AxisY.Interval = 10.0R
        ChartArea3.AxisY.IsLabelAutoFit = False
        ChartArea3.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea3.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea3.AxisY.LabelStyle.Format = ".0"
        ChartArea3.AxisY.MajorGrid.Interval = 10.0R
        ChartArea3.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea3.AxisY.Maximum = 5.0R
        ChartArea3.AxisY.Minimum = -55.0R
        ChartArea3.AxisY.MinorGrid.Enabled = True
        ChartArea3.AxisY.MinorGrid.Interval = 100.0R
        ChartArea3.AxisY.MinorGrid.IntervalOffset = 31.0R
        ChartArea3.AxisY.MinorGrid.LineColor = System.Drawing.Color.Magenta
        ChartArea3.AxisY.ScrollBar.LineColor = System.Drawing.Color.White
        ChartArea3.AxisY.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Stacked
        ChartArea3.AxisY.Title = "LKFS"
        ChartArea3.AxisY2.Crossing = -1.7976931348623157E+308R
        ChartArea3.AxisY2.Interval = 10.0R
        ChartArea3.AxisY2.IsMarginVisible = False
        ChartArea3.AxisY2.LabelAutoFitMaxFontSize = 8
        ChartArea3.AxisY2.LabelAutoFitMinFontSize = 8
        ChartArea3.AxisY2.MajorGrid.IntervalOffset = 31.0R
        ChartArea3.AxisY2.MajorGrid.LineColor = System.Drawing.Color.Maroon
        ChartArea3.AxisY2.Maximum = 5.0R
        ChartArea3.AxisY2.Minimum = -55.0R
        ChartArea3.AxisY2.MinorGrid.IntervalOffset = 31.0R
        ChartArea3.AxisY2.MinorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea3.BackColor = System.Drawing.Color.White
        ChartArea3.BorderColor = System.Drawing.Color.White
        ChartArea3.CursorX.LineColor = System.Drawing.Color.Black
        ChartArea3.Name = "ChartArea1"
        ChartArea3.Position.Auto = False
        ChartArea3.Position.Height = 98.0!
        ChartArea3.Position.Width = 100.0!
        Me.Chart1.ChartAreas.Add(ChartArea3)
        Legend3.Alignment = System.Drawing.StringAlignment.Far
        Legend3.BackColor = System.Drawing.Color.White
        Legend3.BorderColor = System.Drawing.Color.Black
        Legend3.DockedToChartArea = "ChartArea1"
        Legend3.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend3.InterlacedRowsColor = System.Drawing.Color.White
        Legend3.IsTextAutoFit = False
        Legend3.Name = "Legend1"
        Legend3.ShadowColor = System.Drawing.Color.Gainsboro
        Legend3.TitleBackColor = System.Drawing.Color.Transparent
        Legend3.TitleSeparatorColor = System.Drawing.Color.White
        Me.Chart1.Legends.Add(Legend3)
        Me.Chart1.Location = New System.Drawing.Point(12, 88)
        Me.Chart1.Name = "Chart1"
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series7.Color = System.Drawing.Color.Green
        Series7.LabelBackColor = System.Drawing.Color.White
        Series7.LabelBorderColor = System.Drawing.Color.DarkGray
        Series7.Legend = "Legend1"
        Series7.Name = "Momentary"
        Series7.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series8.Color = System.Drawing.Color.Blue
        Series8.LabelBackColor = System.Drawing.Color.White
        Series8.LabelBorderColor = System.Drawing.Color.DarkGray
        Series8.Legend = "Legend1"
        Series8.Name = "Short term"
        Series8.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Series9.ChartArea = "ChartArea1"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series9.Color = System.Drawing.Color.Red
        Series9.LabelBackColor = System.Drawing.Color.White
        Series9.LabelBorderColor = System.Drawing.Color.DarkGray
        Series9.Legend = "Legend1"
        Series9.Name = "Integrated"
        Series9.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Double]
        Me.Chart1.Series.Add(Series7)
        Me.Chart1.Series.Add(Series8)
        Me.Chart1.Series.Add(Series9)
        Me.Chart1.Size = New System.Drawing.Size(704, 569)
        Me.Chart1.TabIndex = 1
        Me.Chart1.Text = "Chart1"
        Me.Chart1.TextAntiAliasingQuality = System.Windows.Forms.DataVisualization.Charting.TextAntiAliasingQuality.Normal
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.White
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.ToolStripProgressBarSaveCsv})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 660)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(944, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(95, 18)
        Me.ToolStripStatusLabel.Text = "Saving csv file."
        Me.ToolStripStatusLabel.Visible = False
        '
        'ToolStripProgressBarSaveCsv
        '
        Me.ToolStripProgressBarSaveCsv.Name = "ToolStripProgressBarSaveCsv"
        Me.ToolStripProgressBarSaveCsv.Size = New System.Drawing.Size(100, 17)
        Me.ToolStripProgressBarSaveCsv.Step = 1
        Me.ToolStripProgressBarSaveCsv.Visible = False
        '
        'ImageListButton
        '
        Me.ImageListButton.ImageStream = CType(resources.GetObject("ImageListButton.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListButton.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListButton.Images.SetKeyName(0, "folder_Open_32xLG.png")
        Me.ImageListButton.Images.SetKeyName(1, "Save_6530.png")
        Me.ImageListButton.Images.SetKeyName(2, "gear_32xLG.png")
        Me.ImageListButton.Images.SetKeyName(3, "MeterSettings_32x.png")
        Me.ImageListButton.Images.SetKeyName(4, "Symbols_Play_32xLG.png")
        Me.ImageListButton.Images.SetKeyName(5, "Symbols_Stop_32xLG.png")
        Me.ImageListButton.Images.SetKeyName(6, "arrow_left_32x.png")
        Me.ImageListButton.Images.SetKeyName(7, "arrow_right_32x.png")
        Me.ImageListButton.Images.SetKeyName(8, "CSVExporting_32x.png")
        Me.ImageListButton.Images.SetKeyName(9, "StatusAnnotations_Play_32xMD.png")
        Me.ImageListButton.Images.SetKeyName(10, "StatusAnnotations_Pause_32xMD.png")
        Me.ImageListButton.Images.SetKeyName(11, "StatusAnnotations_Stop_32xMD.png")
        Me.ImageListButton.Images.SetKeyName(12, "32x.png")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label1.Location = New System.Drawing.Point(44, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Integrated"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label2.Location = New System.Drawing.Point(42, 283)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Short term"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label3.Location = New System.Drawing.Point(44, 188)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Momentary"
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.LoudnessStripMenuItem, Me.GraphToolStripMenuItem, Me.ConfigToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(944, 26)
        Me.MenuStrip.TabIndex = 6
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveCsvToolStripMenuItem, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(57, 22)
        Me.FileToolStripMenuItem.Text = "File(F)"
        '
        'SaveCsvToolStripMenuItem
        '
        Me.SaveCsvToolStripMenuItem.Name = "SaveCsvToolStripMenuItem"
        Me.SaveCsvToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.SaveCsvToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.SaveCsvToolStripMenuItem.Text = "Save Csv(C)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(192, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ExitToolStripMenuItem.Text = "Exit(X)"
        '
        'LoudnessStripMenuItem
        '
        Me.LoudnessStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartToolStripMenuItem, Me.ResetToolStripMenuItem})
        Me.LoudnessStripMenuItem.Name = "LoudnessStripMenuItem"
        Me.LoudnessStripMenuItem.ShortcutKeyDisplayString = ""
        Me.LoudnessStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.LoudnessStripMenuItem.Size = New System.Drawing.Size(91, 22)
        Me.LoudnessStripMenuItem.Text = "Loudness(L)"
        '
        'StartToolStripMenuItem
        '
        Me.StartToolStripMenuItem.Enabled = False
        Me.StartToolStripMenuItem.Name = "StartToolStripMenuItem"
        Me.StartToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.StartToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.StartToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.StartToolStripMenuItem.Text = "Start(P)"
        '
        'ResetToolStripMenuItem
        '
        Me.ResetToolStripMenuItem.Enabled = False
        Me.ResetToolStripMenuItem.Name = "ResetToolStripMenuItem"
        Me.ResetToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.ResetToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ResetToolStripMenuItem.Text = "Reset(R)"
        '
        'GraphToolStripMenuItem
        '
        Me.GraphToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DrawToolStripMenuItem, Me.ToolStripSeparator3, Me.MoveFirstToolStripMenuItem, Me.MoveLastToolStripMenuItem})
        Me.GraphToolStripMenuItem.Name = "GraphToolStripMenuItem"
        Me.GraphToolStripMenuItem.Size = New System.Drawing.Size(74, 22)
        Me.GraphToolStripMenuItem.Text = "Graph(G)"
        '
        'DrawToolStripMenuItem
        '
        Me.DrawToolStripMenuItem.Enabled = False
        Me.DrawToolStripMenuItem.Name = "DrawToolStripMenuItem"
        Me.DrawToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DrawToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.DrawToolStripMenuItem.Text = "Start Drawing(D)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(222, 6)
        '
        'MoveFirstToolStripMenuItem
        '
        Me.MoveFirstToolStripMenuItem.Name = "MoveFirstToolStripMenuItem"
        Me.MoveFirstToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.MoveFirstToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.MoveFirstToolStripMenuItem.Text = "Move First(F)"
        '
        'MoveLastToolStripMenuItem
        '
        Me.MoveLastToolStripMenuItem.Name = "MoveLastToolStripMenuItem"
        Me.MoveLastToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.MoveLastToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.MoveLastToolStripMenuItem.Text = "Move Last(L)"
        '
        'ConfigToolStripMenuItem
        '
        Me.ConfigToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuToolStripMenuItem, Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator1, Me.ThresholdToolStripMenuItem})
        Me.ConfigToolStripMenuItem.Name = "ConfigToolStripMenuItem"
        Me.ConfigToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ConfigToolStripMenuItem.Size = New System.Drawing.Size(74, 22)
        Me.ConfigToolStripMenuItem.Text = "Config(C)"
        '
        'MenuToolStripMenuItem
        '
        Me.MenuToolStripMenuItem.Name = "MenuToolStripMenuItem"
        Me.MenuToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.MenuToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.MenuToolStripMenuItem.Text = "Menu(M)..."
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.OpenToolStripMenuItem.Text = "Open(O)..."
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.SaveToolStripMenuItem.Text = "Save(S)"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As(A)..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(207, 6)
        '
        'ThresholdToolStripMenuItem
        '
        Me.ThresholdToolStripMenuItem.Enabled = False
        Me.ThresholdToolStripMenuItem.Name = "ThresholdToolStripMenuItem"
        Me.ThresholdToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.ThresholdToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ThresholdToolStripMenuItem.Text = "Threshold(T)..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VersionToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(65, 22)
        Me.HelpToolStripMenuItem.Text = "Help(H)"
        '
        'VersionToolStripMenuItem
        '
        Me.VersionToolStripMenuItem.Name = "VersionToolStripMenuItem"
        Me.VersionToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.VersionToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.VersionToolStripMenuItem.Text = "Version"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label4.Location = New System.Drawing.Point(170, 146)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "LKFS"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label5.Location = New System.Drawing.Point(170, 241)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "LKFS"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label6.Location = New System.Drawing.Point(170, 336)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "LKFS"
        '
        'LabelIntegrated
        '
        Me.LabelIntegrated.Font = New System.Drawing.Font("Microsoft Sans Serif", 32.0!)
        Me.LabelIntegrated.Location = New System.Drawing.Point(44, 108)
        Me.LabelIntegrated.Name = "LabelIntegrated"
        Me.LabelIntegrated.Size = New System.Drawing.Size(124, 50)
        Me.LabelIntegrated.TabIndex = 7
        Me.LabelIntegrated.Text = "----"
        Me.LabelIntegrated.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelMomentary
        '
        Me.LabelMomentary.Font = New System.Drawing.Font("Microsoft Sans Serif", 32.0!)
        Me.LabelMomentary.Location = New System.Drawing.Point(44, 203)
        Me.LabelMomentary.Name = "LabelMomentary"
        Me.LabelMomentary.Size = New System.Drawing.Size(124, 50)
        Me.LabelMomentary.TabIndex = 7
        Me.LabelMomentary.Text = "----"
        Me.LabelMomentary.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelShortTerm
        '
        Me.LabelShortTerm.Font = New System.Drawing.Font("Microsoft Sans Serif", 32.0!)
        Me.LabelShortTerm.Location = New System.Drawing.Point(47, 298)
        Me.LabelShortTerm.Name = "LabelShortTerm"
        Me.LabelShortTerm.Size = New System.Drawing.Size(124, 50)
        Me.LabelShortTerm.TabIndex = 7
        Me.LabelShortTerm.Text = "----"
        Me.LabelShortTerm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxIntegrated
        '
        Me.TextBoxIntegrated.BackColor = System.Drawing.Color.Red
        Me.TextBoxIntegrated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxIntegrated.Enabled = False
        Me.TextBoxIntegrated.Location = New System.Drawing.Point(15, 81)
        Me.TextBoxIntegrated.Multiline = True
        Me.TextBoxIntegrated.Name = "TextBoxIntegrated"
        Me.TextBoxIntegrated.Size = New System.Drawing.Size(23, 89)
        Me.TextBoxIntegrated.TabIndex = 8
        '
        'TextBoxMomentary
        '
        Me.TextBoxMomentary.BackColor = System.Drawing.Color.Green
        Me.TextBoxMomentary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMomentary.Enabled = False
        Me.TextBoxMomentary.Location = New System.Drawing.Point(15, 176)
        Me.TextBoxMomentary.Multiline = True
        Me.TextBoxMomentary.Name = "TextBoxMomentary"
        Me.TextBoxMomentary.Size = New System.Drawing.Size(23, 89)
        Me.TextBoxMomentary.TabIndex = 8
        '
        'TextBoxShortTerm
        '
        Me.TextBoxShortTerm.BackColor = System.Drawing.SystemColors.HotTrack
        Me.TextBoxShortTerm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShortTerm.Enabled = False
        Me.TextBoxShortTerm.Location = New System.Drawing.Point(15, 271)
        Me.TextBoxShortTerm.Multiline = True
        Me.TextBoxShortTerm.Name = "TextBoxShortTerm"
        Me.TextBoxShortTerm.Size = New System.Drawing.Size(23, 89)
        Me.TextBoxShortTerm.TabIndex = 8
        '
        'LabelTime
        '
        Me.LabelTime.AutoSize = True
        Me.LabelTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.LabelTime.Location = New System.Drawing.Point(41, 27)
        Me.LabelTime.Name = "LabelTime"
        Me.LabelTime.Size = New System.Drawing.Size(145, 31)
        Me.LabelTime.TabIndex = 4
        Me.LabelTime.Text = "00:00:00""0"
        '
        'GroupBoxLoudness
        '
        Me.GroupBoxLoudness.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBoxLoudness.Controls.Add(Me.TextBoxIntegrated)
        Me.GroupBoxLoudness.Controls.Add(Me.TextBoxShortTerm)
        Me.GroupBoxLoudness.Controls.Add(Me.Label7)
        Me.GroupBoxLoudness.Controls.Add(Me.Label1)
        Me.GroupBoxLoudness.Controls.Add(Me.TextBoxMomentary)
        Me.GroupBoxLoudness.Controls.Add(Me.LabelTime)
        Me.GroupBoxLoudness.Controls.Add(Me.Label4)
        Me.GroupBoxLoudness.Controls.Add(Me.Label5)
        Me.GroupBoxLoudness.Controls.Add(Me.LabelShortTerm)
        Me.GroupBoxLoudness.Controls.Add(Me.Label6)
        Me.GroupBoxLoudness.Controls.Add(Me.LabelMomentary)
        Me.GroupBoxLoudness.Controls.Add(Me.Label2)
        Me.GroupBoxLoudness.Controls.Add(Me.LabelIntegrated)
        Me.GroupBoxLoudness.Controls.Add(Me.Label3)
        Me.GroupBoxLoudness.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBoxLoudness.Location = New System.Drawing.Point(722, 88)
        Me.GroupBoxLoudness.Name = "GroupBoxLoudness"
        Me.GroupBoxLoudness.Size = New System.Drawing.Size(210, 390)
        Me.GroupBoxLoudness.TabIndex = 9
        Me.GroupBoxLoudness.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label7.Location = New System.Drawing.Point(42, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Time"
        '
        'ButtonOpen
        '
        Me.ButtonOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOpen.ImageKey = "folder_Open_32xLG.png"
        Me.ButtonOpen.ImageList = Me.ImageListButton
        Me.ButtonOpen.Location = New System.Drawing.Point(12, 34)
        Me.ButtonOpen.Name = "ButtonOpen"
        Me.ButtonOpen.Size = New System.Drawing.Size(48, 48)
        Me.ButtonOpen.TabIndex = 3
        Me.ToolTipButton.SetToolTip(Me.ButtonOpen, "Open configuration file.")
        Me.ButtonOpen.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSave.ImageKey = "Save_6530.png"
        Me.ButtonSave.ImageList = Me.ImageListButton
        Me.ButtonSave.Location = New System.Drawing.Point(66, 34)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(48, 48)
        Me.ButtonSave.TabIndex = 3
        Me.ToolTipButton.SetToolTip(Me.ButtonSave, "Save configuration file.")
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonSaveAs
        '
        Me.ButtonSaveAs.BackColor = System.Drawing.Color.Black
        Me.ButtonSaveAs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSaveAs.ImageKey = "folder_Open_32xLG.png"
        Me.ButtonSaveAs.ImageList = Me.ImageListButton
        Me.ButtonSaveAs.Location = New System.Drawing.Point(228, 34)
        Me.ButtonSaveAs.Name = "ButtonSaveAs"
        Me.ButtonSaveAs.Size = New System.Drawing.Size(48, 48)
        Me.ButtonSaveAs.TabIndex = 3
        Me.ToolTipButton.SetToolTip(Me.ButtonSaveAs, "Open configuration menu.")
        Me.ButtonSaveAs.UseVisualStyleBackColor = False
        Me.ButtonSaveAs.Visible = False
        '
        'ButtonConfig
        '
        Me.ButtonConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonConfig.ImageKey = "gear_32xLG.png"
        Me.ButtonConfig.ImageList = Me.ImageListButton
        Me.ButtonConfig.Location = New System.Drawing.Point(120, 34)
        Me.ButtonConfig.Name = "ButtonConfig"
        Me.ButtonConfig.Size = New System.Drawing.Size(48, 48)
        Me.ButtonConfig.TabIndex = 3
        Me.ToolTipButton.SetToolTip(Me.ButtonConfig, "Open configuration menu.")
        Me.ButtonConfig.UseVisualStyleBackColor = True
        '
        'ButtonIntegratedReset
        '
        Me.ButtonIntegratedReset.Enabled = False
        Me.ButtonIntegratedReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonIntegratedReset.ImageKey = "StatusAnnotations_Stop_32xMD.png"
        Me.ButtonIntegratedReset.ImageList = Me.ImageListButton
        Me.ButtonIntegratedReset.Location = New System.Drawing.Point(660, 34)
        Me.ButtonIntegratedReset.Name = "ButtonIntegratedReset"
        Me.ButtonIntegratedReset.Size = New System.Drawing.Size(48, 48)
        Me.ButtonIntegratedReset.TabIndex = 3
        Me.ToolTipButton.SetToolTip(Me.ButtonIntegratedReset, "Reset integrated loudness.")
        Me.ButtonIntegratedReset.UseVisualStyleBackColor = True
        '
        'ButtonIntegratedPause
        '
        Me.ButtonIntegratedPause.Enabled = False
        Me.ButtonIntegratedPause.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonIntegratedPause.ImageKey = "StatusAnnotations_Pause_32xMD.png"
        Me.ButtonIntegratedPause.ImageList = Me.ImageListButton
        Me.ButtonIntegratedPause.Location = New System.Drawing.Point(606, 34)
        Me.ButtonIntegratedPause.Name = "ButtonIntegratedPause"
        Me.ButtonIntegratedPause.Size = New System.Drawing.Size(48, 48)
        Me.ButtonIntegratedPause.TabIndex = 3
        Me.ToolTipButton.SetToolTip(Me.ButtonIntegratedPause, "Pause integrated loudness.")
        Me.ButtonIntegratedPause.UseVisualStyleBackColor = True
        '
        'ButtonSaveCsv
        '
        Me.ButtonSaveCsv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSaveCsv.ImageKey = "CSVExporting_32x.png"
        Me.ButtonSaveCsv.ImageList = Me.ImageListButton
        Me.ButtonSaveCsv.Location = New System.Drawing.Point(444, 34)
        Me.ButtonSaveCsv.Name = "ButtonSaveCsv"
        Me.ButtonSaveCsv.Size = New System.Drawing.Size(48, 48)
        Me.ButtonSaveCsv.TabIndex = 3
        Me.ToolTipButton.SetToolTip(Me.ButtonSaveCsv, "Save csv file.")
        Me.ButtonSaveCsv.UseVisualStyleBackColor = True
        '
        'ButtonMoveFirst
        '
        Me.ButtonMoveFirst.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMoveFirst.ImageKey = "arrow_left_32x.png"
        Me.ButtonMoveFirst.ImageList = Me.ImageListButton
        Me.ButtonMoveFirst.Location = New System.Drawing.Point(336, 34)
        Me.ButtonMoveFirst.Name = "ButtonMoveFirst"
        Me.ButtonMoveFirst.Size = New System.Drawing.Size(48, 48)
        Me.ButtonMoveFirst.TabIndex = 3
        Me.ToolTipButton.SetToolTip(Me.ButtonMoveFirst, "Move first.")
        Me.ButtonMoveFirst.UseVisualStyleBackColor = True
        '
        'ButtonMoveLast
        '
        Me.ButtonMoveLast.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMoveLast.ImageKey = "arrow_right_32x.png"
        Me.ButtonMoveLast.ImageList = Me.ImageListButton
        Me.ButtonMoveLast.Location = New System.Drawing.Point(390, 34)
        Me.ButtonMoveLast.Name = "ButtonMoveLast"
        Me.ButtonMoveLast.Size = New System.Drawing.Size(48, 48)
        Me.ButtonMoveLast.TabIndex = 3
        Me.ToolTipButton.SetToolTip(Me.ButtonMoveLast, "Move last.")
        Me.ButtonMoveLast.UseVisualStyleBackColor = True
        '
        'ButtonIntegratedStart
        '
        Me.ButtonIntegratedStart.Enabled = False
        Me.ButtonIntegratedStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonIntegratedStart.ImageKey = "StatusAnnotations_Play_32xMD.png"
        Me.ButtonIntegratedStart.ImageList = Me.ImageListButton
        Me.ButtonIntegratedStart.Location = New System.Drawing.Point(552, 34)
        Me.ButtonIntegratedStart.Name = "ButtonIntegratedStart"
        Me.ButtonIntegratedStart.Size = New System.Drawing.Size(48, 48)
        Me.ButtonIntegratedStart.TabIndex = 3
        Me.ToolTipButton.SetToolTip(Me.ButtonIntegratedStart, "Start integrated loudness.")
        Me.ButtonIntegratedStart.UseVisualStyleBackColor = True
        '
        'ButtonDataCollect
        '
        Me.ButtonDataCollect.Enabled = False
        Me.ButtonDataCollect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDataCollect.ImageKey = "Symbols_Play_32xLG.png"
        Me.ButtonDataCollect.ImageList = Me.ImageListButton
        Me.ButtonDataCollect.Location = New System.Drawing.Point(282, 34)
        Me.ButtonDataCollect.Name = "ButtonDataCollect"
        Me.ButtonDataCollect.Size = New System.Drawing.Size(48, 48)
        Me.ButtonDataCollect.TabIndex = 3
        Me.ToolTipButton.SetToolTip(Me.ButtonDataCollect, "Start graph drawing.")
        Me.ButtonDataCollect.UseVisualStyleBackColor = True
        '
        'LabelTimeLeft
        '
        Me.LabelTimeLeft.AutoSize = True
        Me.LabelTimeLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.LabelTimeLeft.Location = New System.Drawing.Point(80, 645)
        Me.LabelTimeLeft.Name = "LabelTimeLeft"
        Me.LabelTimeLeft.Size = New System.Drawing.Size(60, 13)
        Me.LabelTimeLeft.TabIndex = 4
        Me.LabelTimeLeft.Text = "00:00:00""0"
        '
        'LabelTimeRight
        '
        Me.LabelTimeRight.AutoSize = True
        Me.LabelTimeRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.LabelTimeRight.Location = New System.Drawing.Point(660, 645)
        Me.LabelTimeRight.Name = "LabelTimeRight"
        Me.LabelTimeRight.Size = New System.Drawing.Size(60, 13)
        Me.LabelTimeRight.TabIndex = 4
        Me.LabelTimeRight.Text = "00:00:00""0"
        '
        'ButtonOpenThreshold
        '
        Me.ButtonOpenThreshold.Enabled = False
        Me.ButtonOpenThreshold.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOpenThreshold.ImageKey = "MeterSettings_32x.png"
        Me.ButtonOpenThreshold.ImageList = Me.ImageListButton
        Me.ButtonOpenThreshold.Location = New System.Drawing.Point(174, 34)
        Me.ButtonOpenThreshold.Name = "ButtonOpenThreshold"
        Me.ButtonOpenThreshold.Size = New System.Drawing.Size(48, 48)
        Me.ButtonOpenThreshold.TabIndex = 3
        Me.ButtonOpenThreshold.UseVisualStyleBackColor = True
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(944, 682)
        Me.Controls.Add(Me.ButtonOpen)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonSaveAs)
        Me.Controls.Add(Me.GroupBoxLoudness)
        Me.Controls.Add(Me.ButtonOpenThreshold)
        Me.Controls.Add(Me.ButtonConfig)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.LabelTimeRight)
        Me.Controls.Add(Me.LabelTimeLeft)
        Me.Controls.Add(Me.ButtonIntegratedReset)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.ButtonIntegratedPause)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.ButtonSaveCsv)
        Me.Controls.Add(Me.ButtonMoveFirst)
        Me.Controls.Add(Me.ButtonMoveLast)
        Me.Controls.Add(Me.ButtonIntegratedStart)
        Me.Controls.Add(Me.ButtonDataCollect)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip
        Me.MinimumSize = New System.Drawing.Size(960, 720)
        Me.Name = "MainForm"
        Me.Text = "YLM-Utility - [未接続]"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.GroupBoxLoudness.ResumeLayout(False)
        Me.GroupBoxLoudness.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SerialPort As System.IO.Ports.SerialPort
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ImageListButton As System.Windows.Forms.ImageList
    Friend WithEvents ButtonOpen As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonConfig As System.Windows.Forms.Button
    Friend WithEvents ButtonSaveCsv As System.Windows.Forms.Button
    Friend WithEvents ButtonDataCollect As System.Windows.Forms.Button
    Friend WithEvents ButtonIntegratedStart As System.Windows.Forms.Button
    Friend WithEvents ButtonIntegratedPause As System.Windows.Forms.Button
    Friend WithEvents ButtonIntegratedReset As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ButtonSaveAs As System.Windows.Forms.Button
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabelIntegrated As System.Windows.Forms.Label
    Friend WithEvents LabelMomentary As System.Windows.Forms.Label
    Friend WithEvents LabelShortTerm As System.Windows.Forms.Label
    Friend WithEvents TextBoxIntegrated As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMomentary As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxShortTerm As System.Windows.Forms.TextBox
    Friend WithEvents LabelTime As System.Windows.Forms.Label
    Friend WithEvents GroupBoxLoudness As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTipButton As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonMoveLast As System.Windows.Forms.Button
    Friend WithEvents ButtonMoveFirst As System.Windows.Forms.Button
    Friend WithEvents ButtonOpenThreshold As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ThresholdToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelTimeLeft As System.Windows.Forms.Label
    Friend WithEvents LabelTimeRight As System.Windows.Forms.Label
    Friend WithEvents SaveCsvToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoudnessStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DrawToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveFirstToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveLastToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBarSaveCsv As System.Windows.Forms.ToolStripProgressBar
End Class
