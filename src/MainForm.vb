' Main window of a loudness monitoring utility. It wires up singleton managers for the serial
' port, XML settings, chart and data set, connects to the configured COM port once the form is
' shown, and displays momentary, short-term and integrated loudness values on labels and a chart.
' Readings enter through the public UpdateLoudnessData and model names through UpdateModelData,
' and each is marshalled onto the UI thread with Invoke. Drawing is toggled by DataCollectState,
' which locks configuration and navigation controls until collection stops. Settings from the
' config dialog or an opened XML file reach every manager through SetConfigDataToModule, and
' reconnection goes through ConnectProcess.
Imports System.IO.Ports

''' <summary>
'''  MainForm
''' </summary>
Public Class MainForm
    ''' <summary>
    ''' The four manager fields hold the shared singleton instances obtained in MainForm_Load, so
    ''' every handler below works on the same serial, XML, data set and chart state.
    ''' </summary>
    Public SerialPortManager1 As SerialPortManager
    Public XmlManager1 As XmlManager
    Public ChartManager1 As ChartManager
    Public DataSetManager1 As DataSetManager
    ''' <summary>
    ''' Created empty in MainForm_Load and filled from the default config file. The config dialog,
    ''' the XML open and save handlers and every manager then share this one object.
    ''' </summary>
    Public ConfigData As Config
    ''' <summary>
    ''' Filled via ChartManager.ColorMakeChart in SetConfigDataToModule and then used as the back
    ''' colours of the three legend text boxes.
    ''' </summary>
    Public IntegratedColor, MomentaryColor, ShortTermColor As Color
    ''' <summary>
    ''' True while graph drawing is running. Left and right chart clicks are ignored while it is
    ''' set, and the draw button handler uses it to pick start or stop.
    ''' </summary>
    Dim DataCollectState As Boolean = False

    Private Sub MainForm_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Relayout is skipped while minimized so the fixed offsets below are not applied to the
        ' minimized window's bounds.
        If WindowState = FormWindowState.Minimized Then
            Return
        End If
        Dim Form As Control = DirectCast(sender, Control)

        ' Chart and labels keep fixed margins from the window edges. For example, a 1200x800
        ' window gives a 944x636 chart, puts the loudness group box at x=962, and puts both time
        ' labels at y=725.
        Chart1.Size = New System.Drawing.Point(Form.Width - 256, Form.Height - 164)
        GroupBoxLoudness.Location = New System.Drawing.Point(Form.Width - 238, GroupBoxLoudness.Location.Y)
        LabelTimeLeft.Location = New System.Drawing.Point(LabelTimeLeft.Location.X, Form.Height - 75)
        LabelTimeRight.Location = New System.Drawing.Point(Form.Width - 300, Form.Height - 75)
    End Sub

    Private Sub MainForm_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' ConfigData must exist before OpenXmlFileWithFormLoad fills it from the default file.
        ConfigData = New Config

        XmlManager1 = XmlManager.GetInstance()
        SerialPortManager1 = SerialPortManager.GetInstance
        DataSetManager1 = DataSetManager.GetInstance
        ChartManager1 = ChartManager.GetInstance

        ' XmlManager is initialized before the default config file is read, and the remaining
        ' managers are initialized only after the configuration is loaded.
        XmlManager1.Initialize()

        XmlManager1.OpenXmlFileWithFormLoad(ConfigData, Common.DefaultConfigFileName)
        SerialPortManager1.initialize()
        SerialPortManager1.SetMainForm(Me)
        DataSetManager1.initialize()
        ' The chart control is handed to ChartManager before its initialize call, so the
        ' initialization has a chart to work on.
        ChartManager1.SetChart(Chart1)
        ChartManager1.initialize()

        ' Runs last so that colours, timer and chart settings come from the configuration just
        ' loaded.
        SetConfigDataToModule()
    End Sub

    Private Sub MainForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The serial port is attached in Shown rather than Load, so any config dialog opened on
        ' failure appears over a visible main window.
        SerialPortManager1.SetSerialPort(Me.SerialPort)

        'ポート名がセットできなかった場合は
        '一度でもポートにが繋がっている場合にポートが消えたと判定されて切断をしている
        'ポートが開けなかった場合は
        '前で消えているので切断はしているため
        'もう一度ポートが現れたときはポートのセットから
        'ポートを開く場合はポートを開く
        'ポートが開けた場合は後の処理をする
        If SerialPortManager1.SetSerialPortName(ConfigData.ComPort) = Not True Then
            ' No usable port name means no dialog and no connection. Controls stay in their
            ' designer state until the user changes the configuration.
            Return
        Else
            If SerialPortManager1.PortOpen() = Not True Then
                ' The port name was accepted but the port did not open, so the config dialog is
                ' offered for choosing another port.
                OpenMenuDialog()
            Else
                '再接続の処理
                ConnectEndProcess()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reconnects only when the configured COM port differs from the one in use or the port is
    ''' closed. Otherwise the current connection is kept and only the model query is resent.
    ''' </summary>
    Private Sub ConnectProcess()
        '再接続の処理
        If (SerialPortManager1.GetSerialPortName() <> ConfigData.ComPort) Or Not (Me.SerialPort.IsOpen) Then
            ' The port is closed and the controls are disabled before retrying, so a failed retry
            ' leaves the UI in the disconnected state.
            SerialPortManager1.PortClose()
            DisConnectProcess()
            If SerialPortManager1.SetSerialPortName(ConfigData.ComPort) = Not True Then
                ' Re-enables the form, which OpenMenuDialog disabled. ConfigDialog_FormClosed also
                ' re-enables it afterwards.
                Me.Enabled = True
                Return
            Else
                If SerialPortManager1.PortOpen() = Not True Then
                Else
                    '再接続の処理
                    ConnectEndProcess()
                End If
            End If
        Else
            SerialPortManager1.SendModelCheckCommand()
        End If
    End Sub

    ''' <summary>
    ''' Enables measurement controls once a port is open, and shows a placeholder title that
    ''' UpdateModelDataForm replaces with the model name after the device answers the model query
    ''' sent here.
    ''' </summary>
    Private Sub ConnectEndProcess()
        Me.Text = "YLM-Utility - [未検出]"
        ButtonIntegratedStart.Enabled = True
        ButtonIntegratedPause.Enabled = True
        ButtonIntegratedReset.Enabled = True
        ButtonDataCollect.Enabled = True
        DrawToolStripMenuItem.Enabled = True
        StartToolStripMenuItem.Enabled = True
        ResetToolStripMenuItem.Enabled = True
        SerialPortManager1.SendModelCheckCommand()
    End Sub

    ''' <summary>
    ''' Mirror of ConnectEndProcess. It disables the same seven controls and sets the disconnected
    ''' title.
    ''' </summary>
    Private Sub DisConnectProcess()
        Me.Text = "YLM-Utility - [未接続]"
        ButtonIntegratedStart.Enabled = False
        ButtonIntegratedPause.Enabled = False
        ButtonIntegratedReset.Enabled = False
        ButtonDataCollect.Enabled = False
        DrawToolStripMenuItem.Enabled = False
        StartToolStripMenuItem.Enabled = False
        ResetToolStripMenuItem.Enabled = False
    End Sub

    ''' <summary>
    ''' Entry point for loudness readings. Control.Invoke runs the update on the form's UI thread
    ''' and blocks the caller until it finishes, so this can be called from a non-UI thread.
    ''' </summary>
    Public Sub UpdateLoudnessData(ByVal momentary As String, ByVal shortTerm As String, ByVal Integrated As String)
        Dim updateDelegate As New RecvDataAnaDelegate(AddressOf UpdateLoudnessDataForm)
        Me.Invoke(updateDelegate, momentary, shortTerm, Integrated)
    End Sub

    Private Sub UpdateLoudnessDataForm(ByVal momentary As String, ByVal shortTerm As String, ByVal Integrated As String)
        ' The index is read before SetLoudnessData, so it is the position of the sample about to
        ' be stored, and the chart point is plotted at that same position.
        Dim Index As Integer = DataSetManager1.GetIndex()
        ' Past index 72000 collection stops and the sample that reached it is dropped, so no point
        ' beyond that index is stored or drawn. As with Stop Drawing, the next start offers the CSV
        ' export and the menu reads Start Drawing again.
        If Index > Common.MaxSampleData Then
            DataSetManager1.CsvOutputIs = False
            StopDataCollect()
            DrawToolStripMenuItem.Text = "Start Drawing(D)"
            Exit Sub
        End If
        Dim IntegratedString, momentaryString, shortTermString As String

        ' Each invalid-data marker from Common is shown as "xxxx". Integrated uses its own marker,
        ' while momentary and short-term share one.
        If Integrated = Common.InvalidDataIntegrated Then
            IntegratedString = "xxxx"
        Else
            IntegratedString = Integrated
        End If
        If momentary = Common.InvalidDataLoudness Then
            momentaryString = "xxxx"
        Else
            momentaryString = momentary
        End If
        If shortTerm = Common.InvalidDataLoudness Then
            shortTermString = "xxxx"
        Else
            shortTermString = shortTerm
        End If

        ' The data set and the labels get the "xxxx" substitutes, but the chart below receives the
        ' raw strings, so any invalid-marker handling on the chart is left to ChartManager.
        DataSetManager1.SetLoudnessData(momentaryString, shortTermString, IntegratedString)

        LabelIntegrated.Text = IntegratedString
        LabelMomentary.Text = momentaryString
        LabelShortTerm.Text = shortTermString
        ChartManager1.AddLoudnessData(Index, momentary, shortTerm, Integrated)
        ' Scrolls the chart and extends its X range to the new index so the latest point stays in
        ' view while drawing.
        ChartManager1.SetScrollPosition(Index)
        ChartManager1.SetAxisXMaximum(Index)
        LabelTime.Text = DataSetManager1.GetTime()
    End Sub

    ''' <summary>
    ''' Entry point for a model name reported by the device, marshalled to the UI thread in the same
    ''' way as UpdateLoudnessData.
    ''' </summary>
    Public Sub UpdateModelData(ByVal model As String)
        Dim updateDelegate As New RecvModelAnaDelegate(AddressOf UpdateModelDataForm)
        Me.Invoke(updateDelegate, model)
    End Sub

    Public Delegate Sub RecvDataAnaDelegate(ByVal momentary As String, ByVal shortTerm As String, ByVal Integrated As String)
    Public Delegate Sub RecvModelAnaDelegate(ByVal model As String)

    ''' <summary>
    ''' The ordinals of this enum match the positions in ModelTable. A new model must be added to
    ''' both at the same position.
    ''' </summary>
    Public Enum EModel
        NONE
        YLM_D102H
        LLM_miniII
        WRM_M2026C
        PVM_M328SB_MD
        YLM_M208
        YLM_ND02TS
        YLM_D102HS
        YLM_M102HS
        YLM_ND03TVU
    End Enum

    ''' <summary>
    ''' Device names in the exact text compared against the reported model string. Entry 0 is never
    ''' matched because the lookup loop starts at 1.
    ''' </summary>
    Private ReadOnly ModelTable As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = _
                                        New System.Collections.ObjectModel.ReadOnlyCollection(Of String) _
                                        (New String() {"NONE", "YLM-D102H", "LLM-miniII", _
                                                       "WRM-M2026C", "PVM-M328SB-MD", "YLM-M208", _
                                                        "YLM-ND02TS", "YLM-D102HS", "YLM-M102HS",
                                                         "YLM-ND03TVU"})
    Private CurrentModel As EModel = EModel.NONE

    ''' <summary>
    ''' The title always shows the raw reported string, even when it matches no table entry.
    ''' </summary>
    Private Sub UpdateModelDataForm(ByVal model As String)
        Me.Text = "YLM-Utility - [" & model & "]"

        ' The matching table position i is parsed into EModel. The Select Case enables the
        ' threshold controls for the six listed models and leaves them unchanged for the ND02TS,
        ' ND03TVU and NONE cases.
        For i As Integer = 1 To ModelTable.Count - 1
            If model = ModelTable(i) Then
                model = DirectCast([Enum].Parse(GetType(EModel), CStr(i)), Integer)
                Select Case model
                    Case EModel.NONE

                    Case EModel.YLM_ND02TS
                    Case EModel.YLM_ND03TVU
                    Case EModel.LLM_miniII, EModel.YLM_D102H, EModel.WRM_M2026C, EModel.PVM_M328SB_MD, EModel.YLM_D102HS, EModel.YLM_M102HS
                        ButtonOpenThreshold.Enabled = True
                        ThresholdToolStripMenuItem.Enabled = True
                End Select
            End If
        Next
        Return
    End Sub

    ''' <summary>
    ''' The FormClosed handler is attached just before the dialog opens and removed inside the
    ''' handler, so repeated openings never stack duplicate handlers. The main form stays disabled
    ''' until the handler runs.
    ''' </summary>
    Private Sub OpenMenuDialog()
        AddHandler ConfigDialog.FormClosed, AddressOf ConfigDialog_FormClosed
        Me.Enabled = False
        ' The same ConfigData object is passed as both the original and the working configuration.
        ConfigDialog.SetOriginalConfigData(ConfigData)
        ConfigDialog.SetConfigData(ConfigData)
        ConfigDialog.ShowDialog()
    End Sub

    Private Sub ConfigDialog_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        RemoveHandler ConfigDialog.FormClosed, AddressOf ConfigDialog_FormClosed
        ' Only an OK result reconnects and reapplies the settings. Any other result leaves the
        ' connection and modules untouched, and the form is re-enabled in every case.
        If ConfigDialog.DialogResult = DialogResult.OK Then
            ConnectProcess()
            SetConfigDataToModule()
        End If
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Pushes the current ConfigData into the chart colours, the serial collection timer, the chart
    ''' and the data set. It is called after load, after dialog OK and after an XML file is opened.
    ''' </summary>
    Private Sub SetConfigDataToModule()
        ChartManager1.ColorMakeChart(ConfigData, IntegratedColor, MomentaryColor, ShortTermColor)
        Me.TextBoxIntegrated.BackColor = IntegratedColor
        Me.TextBoxMomentary.BackColor = MomentaryColor
        Me.TextBoxShortTerm.BackColor = ShortTermColor

        SerialPortManager1.SetDataCollectTimer(50)

        ' The current sample index is passed so the chart reconfigures around the data already
        ' collected rather than from zero.
        Dim Index As Integer = DataSetManager1.GetIndex()
        ChartManager1.SetConfigData(ConfigData, Index)

        DataSetManager1.SetConfigData(ConfigData)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Drawing state is detected through the menu caption. Closing is cancelled while drawing
        ' runs, and otherwise the port is closed and the timer thread stopped before the form goes
        ' away.
        If DrawToolStripMenuItem.Text = "Stop Drawing(D)" Then
            ''Drawの確認
            MessageBox.Show("グラフ描画を停止して下さい。", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Cancel = True
            Exit Sub
        Else
            SerialPortManager1.PortClose()
            DisConnectProcess()
            SerialPortManager1.ExitTimerThread()
        End If
    End Sub

    Private Sub MenuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConfig.Click, MenuToolStripMenuItem.Click
        OpenMenuDialog()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpen.Click, OpenToolStripMenuItem.Click
        ' SetConfigDataToModule and ConnectProcess run only when the open dialog reports that new
        ' settings were loaded into ConfigData.
        Dim NewSetting As Boolean = XmlManager1.xmlOpenDialog(ConfigData)

        If NewSetting = True Then
            SetConfigDataToModule()
            ConnectProcess()
        End If
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click, SaveToolStripMenuItem.Click
        XmlManager1.OverwriteSaveXmlFile(ConfigData)
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveAs.Click, SaveAsToolStripMenuItem.Click
        XmlManager1.SaveAsXmlFile(ConfigData)
    End Sub

    ''' <summary>
    ''' The toolbar buttons also set the menu caption, so the menu's Start/Pause toggle stays in
    ''' step with the last command sent.
    ''' </summary>
    Private Sub ButtonIntegratedStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonIntegratedStart.Click
        SerialPortManager1.IntegratedControl(Common.EIntegratedControl.Start)
        StartToolStripMenuItem.Text = "Pause(P)"
    End Sub

    Private Sub ButtonIntegratedPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonIntegratedPause.Click
        SerialPortManager1.IntegratedControl(Common.EIntegratedControl.Pause)
        StartToolStripMenuItem.Text = "Start(P)"
    End Sub

    Private Sub StartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartToolStripMenuItem.Click
        ' The caption doubles as the toggle state: "Start(P)" sends Start and flips to "Pause(P)",
        ' and the other caption does the reverse.
        If StartToolStripMenuItem.Text = "Start(P)" Then
            StartToolStripMenuItem.Text = "Pause(P)"
            SerialPortManager1.IntegratedControl(Common.EIntegratedControl.Start)
        Else
            SerialPortManager1.IntegratedControl(Common.EIntegratedControl.Pause)
            StartToolStripMenuItem.Text = "Start(P)"
        End If
    End Sub
    Private Sub ButtonIntegratedReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonIntegratedReset.Click, ResetToolStripMenuItem.Click
        ' Reset returns the toggle to "Start(P)", so the next menu click sends Start.
        StartToolStripMenuItem.Text = "Start(P)"
        SerialPortManager1.IntegratedControl(Common.EIntegratedControl.Reset)
    End Sub

    Private Sub ButtonMoveFirst_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) _
                                      Handles ButtonMoveFirst.Click, MoveFirstToolStripMenuItem.Click
        ChartManager1.SetScrollPosition(0)
    End Sub

    Private Sub ButtonMoveLast_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
                                     Handles ButtonMoveLast.Click, MoveLastToolStripMenuItem.Click
        ' Moves the scroll position back one step from the data set index, but never below zero.
        ' For example, an index of 5 scrolls to 4, and 0 stays at 0.
        Dim Index As Integer = DataSetManager1.GetIndex()
        If Index > 0 Then Index -= 1
        ChartManager1.SetScrollPosition(Index)
    End Sub

    Private Sub ButtonDataCollect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDataCollect.Click, DrawToolStripMenuItem.Click
        '確認
        If Not DataCollectState Then
            ' Before a new run clears the data, the user is asked about CSV export unless it was
            ' already done. Yes saves and aborts if saving fails, No continues without saving, and
            ' Cancel aborts.
            If DataSetManager1.CsvOutputIs = False Then
                Dim Result As DialogResult
                Result = MessageBox.Show("グラフ描画データをCSVファイルに出力しますか？", "YLM-Utility", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If Result = DialogResult.Yes Then
                    If DataSetManager1.SaveCsvFile() = Not True Then
                        Exit Sub
                    End If
                ElseIf Result = DialogResult.No Then
                ElseIf Result = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
            StartDataCollect()
            DrawToolStripMenuItem.Text = "Stop Drawing(D)"
        Else
            ' Clearing CsvOutputIs on stop makes the next start ask about CSV export again.
            DataSetManager1.CsvOutputIs = False
            StopDataCollect()
            DrawToolStripMenuItem.Text = "Start Drawing(D)"
        End If
    End Sub

    Private Sub StartDataCollect()
        ' The old table, chart settings and cursor are reset, so a new run always plots from index
        ' 0.
        DataSetManager1.ClearDataTable()
        ChartManager1.SetConfigData(ConfigData, 0)
        ChartManager1.ClearCursor()

        ToolStripStatusLabel.Visible = True
        ToolStripStatusLabel.Text = "Please wait - Initializing Loudness graph."
        ' DoEvents lets the status text paint before LoudnessDataClear runs, while the UI thread
        ' is busy.
        Application.DoEvents()
        ChartManager1.LoudnessDataClear()
        ToolStripStatusLabel.Text = ""
        ToolStripStatusLabel.Visible = False

        DataCollectState = True
        ChangeControlEnable(False)
        ButtonDataCollect.ImageIndex = Common.EButtonImageIndex.DataCollectStop
        ' The serial manager is told the new state only after the UI is locked by
        ' ChangeControlEnable.
        SerialPortManager1.DataCollect(DataCollectState)
        ToolTipButton.SetToolTip(Me.ButtonDataCollect, "Stop graph drawing.")
    End Sub

    ''' <summary>
    ''' Public because UpdateLoudnessDataForm also calls it when the sample limit is passed.
    ''' </summary>
    Public Sub StopDataCollect()
        DataCollectState = False
        ChangeControlEnable(True)
        ButtonDataCollect.ImageIndex = Common.EButtonImageIndex.SaveCsv
        ButtonDataCollect.ImageIndex = Common.EButtonImageIndex.DataCollectStart
        SerialPortManager1.DataCollect(DataCollectState)
        ' Saves the last live label values, so a right-click can restore them after a cursor
        ' inspection overwrites the labels.
        TimeBackup = Me.LabelTime.Text
        IntegratedBackup = Me.LabelIntegrated.Text
        MomentaryBackup = Me.LabelMomentary.Text
        ShortTermBackup = Me.LabelShortTerm.Text
        ToolTipButton.SetToolTip(Me.ButtonDataCollect, "Start graph drawing.")
    End Sub

    ''' <summary>
    ''' Disables file, config, navigation, CSV and threshold controls during collection. Passing
    ''' True re-enables all of them, including the threshold controls, whatever model was reported.
    ''' </summary>
    Private Sub ChangeControlEnable(ByVal bool As Boolean)
        ButtonOpen.Enabled = bool
        ButtonConfig.Enabled = bool
        ButtonSaveCsv.Enabled = bool
        MenuToolStripMenuItem.Enabled = bool
        OpenToolStripMenuItem.Enabled = bool
        ButtonMoveFirst.Enabled = bool
        ButtonMoveLast.Enabled = bool
        MoveFirstToolStripMenuItem.Enabled = bool
        MoveLastToolStripMenuItem.Enabled = bool
        ButtonOpenThreshold.Enabled = bool
        ThresholdToolStripMenuItem.Enabled = bool
        SaveCsvToolStripMenuItem.Enabled = bool
    End Sub


    Private Sub ButtonSaveCsv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveCsv.Click, SaveCsvToolStripMenuItem.Click
        DataSetManager1.SaveCsvFile()
    End Sub


    Private Sub Chart1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ScrollBarEventArgs) Handles Chart1.AxisScrollBarClicked
        UpdateChart1Time()
    End Sub

    ''' <summary>
    ''' The left label shows the time at the chart's X crossing, and the right label shows the time
    ''' a fixed span later. For a crossing of 120, the 1-minute scale passes 720 and any other scale
    ''' passes 18120.
    ''' </summary>
    Public Sub UpdateChart1Time()
        Me.LabelTimeLeft.Text = DataSetManager1.ConvertIndexToTime(CType(Me.Chart1.ChartAreas(0).AxisX.Crossing, Integer))
        If ConfigData.ChartScale = Common.EChartScale._1Min Then
            Me.LabelTimeRight.Text = DataSetManager1.ConvertIndexToTime(CType(Me.Chart1.ChartAreas(0).AxisX.Crossing + 10 * 60, Integer))
        Else
            Me.LabelTimeRight.Text = DataSetManager1.ConvertIndexToTime(CType(Me.Chart1.ChartAreas(0).AxisX.Crossing + 10 * 30 * 60, Integer))
        End If

    End Sub

    ''' <summary>
    ''' Initial placeholders shown by a right-click before any collection run has stopped.
    ''' </summary>
    Dim TimeBackup As String = "00:00:00""0"
    Dim IntegratedBackup As String = "----"
    Dim MomentaryBackup As String = "----"
    Dim ShortTermBackup As String = "----"

    ''' <summary>
    ''' Both this method and Chart1_MouseClick handle Chart1.MouseClick. This one reacts only to the
    ''' left button, and the other only to the right.
    ''' </summary>
    Private Sub Chart1_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart1.MouseClick
        Dim Integrated As Double
        Dim Momentary As Double
        Dim ShortTerm As Double
        Select Case e.Button
            ''カーソルつける
            Case Windows.Forms.MouseButtons.Left
                ''描画中は反応しない
                If Not DataCollectState Then
                    Try
                        ChartManager1.SetCursor(New Point(e.X, e.Y))

                        ' The cursor position set by SetCursor is cast to an integer sample index,
                        ' which is then used to read the values and convert to a time.
                        Dim index As Integer = CType(Chart1.ChartAreas(0).CursorX.Position, Integer)
                        ChartManager1.GetLoudnessAtPoint(index, Integrated, Momentary, ShortTerm)
                        Me.LabelTime.Text = DataSetManager1.ConvertIndexToTime(index)
                        ' The values are compared after one-decimal formatting, so a reading
                        ' counts as invalid only when its F1 text equals the marker. For example,
                        ' -23.44 is shown as "-23.4".
                        If Integrated.ToString("F1") = Common.InvalidDataIntegrated Then
                            Me.LabelIntegrated.Text = "xxxx"
                        Else
                            Me.LabelIntegrated.Text = Integrated.ToString("F1")
                        End If
                        If Momentary.ToString("F1") = Common.InvalidDataLoudness Then
                            Me.LabelMomentary.Text = "xxxx"
                        Else
                            Me.LabelMomentary.Text = Momentary.ToString("F1")
                        End If
                        If ShortTerm.ToString("F1") = Common.InvalidDataLoudness Then
                            Me.LabelShortTerm.Text = "xxxx"
                        Else
                            Me.LabelShortTerm.Text = ShortTerm.ToString("F1")
                        End If

                    Catch ex As Exception
                        ' Any failure while reading the cursor point leaves unknown time and
                        ' "----" loudness placeholders instead of stale values.
                        Me.LabelTime.Text = "xx:xx:xx""x"
                        Me.LabelIntegrated.Text = "----"
                        Me.LabelShortTerm.Text = "----"
                        Me.LabelMomentary.Text = "----"
                    End Try
                End If
        End Select
    End Sub
    Private Sub Chart1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart1.MouseClick
        Select Case e.Button
            ''消す
            Case Windows.Forms.MouseButtons.Right
                ''描画中は反応しない
                If Not DataCollectState Then
                    ' A right-click removes the cursor and restores the values saved when
                    ' collection last stopped.
                    ChartManager1.ClearCursor()
                    Me.LabelTime.Text = TimeBackup
                    Me.LabelIntegrated.Text = IntegratedBackup
                    Me.LabelMomentary.Text = MomentaryBackup
                    Me.LabelShortTerm.Text = ShortTermBackup
                End If
        End Select

    End Sub
    Private Sub VersionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VersionToolStripMenuItem.Click
        ' Same attach, disable, and detach-on-close pattern as OpenMenuDialog, so the main form
        ' stays disabled until the version dialog closes.
        AddHandler VersionDialog.FormClosed, AddressOf Version_FormClosed
        Me.Enabled = False
        VersionDialog.StartPosition = FormStartPosition.CenterScreen
        VersionDialog.ShowDialog()
    End Sub
    Private Sub Version_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        RemoveHandler VersionDialog.FormClosed, AddressOf Version_FormClosed
        Me.Enabled = True
    End Sub

    Private Sub ThresholdToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpenThreshold.Click, ThresholdToolStripMenuItem.Click
        ' The threshold dialog uses the same pattern, and its closed handler re-enables the main
        ' form.
        AddHandler Threshold.FormClosed, AddressOf Threshold_FormClosed
        Me.Enabled = False
        Threshold.ShowDialog()
    End Sub

    Private Sub Threshold_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        RemoveHandler Threshold.FormClosed, AddressOf Threshold_FormClosed
        Me.Enabled = True
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs)

    End Sub

End Class
