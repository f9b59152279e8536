''' <summary>
''' Lets the user edit a configuration's serial port, chart scale and three chart colors without
''' touching the caller's object until OK is pressed. The caller passes its own object through
''' SetOriginalConfigData and a clone through SetConfigData, which should come before the form loads
''' because Load fills the controls from ConfigData. Control events write each change straight into
''' the clone. OK copies the clone's values back into the original, while Cancel only closes and
''' leaves the original as it was.
''' </summary>
Public Class ConfigDialog
    Public OriginalConfigData As New Config
    Public ConfigData As New Config
    Private ButtonArray(2) As Button

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        ConfigData.ComPort = ComboBoxComPort.Text
        ' The caller sees changes only through this copy into its own object. It comes before
        ' DialogResult, whose setter raises FormClosed at once under Mono.
        OriginalConfigData.CopyValues(ConfigData)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub SetOriginalConfigData(ByVal config As Config)
        ' Keeps the caller's reference, so the CopyValues call in OK writes into the caller's own
        ' object.
        OriginalConfigData = config
    End Sub

    Public Sub SetConfigData(ByVal config As Config)
        ' Cloned so that edits made while the dialog is open stay out of the caller's data unless
        ' OK is pressed.
        ConfigData = config.Clone
    End Sub
    Private Sub ConfigDialog_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Filling the list selects its first port, and SelectedIndexChanged copies that into
        ' ConfigData, so the configured port is kept first.
        Dim comPort As String = ConfigData.ComPort
        GetSerialPortNames()
        SetSerialPortNames(comPort)
        ' ChartScale is used directly as a list position, so it must be a valid index into
        ' ComboBoxScale's items.
        ComboBoxScale.SelectedIndex = ConfigData.ChartScale
        ButtonIntegratedColor.BackColor = Color.FromArgb(ConfigData.IntegratedColorRed, ConfigData.IntegratedColorGreen, ConfigData.IntegratedColorBlue)
        ButtonMomentaryColor.BackColor = Color.FromArgb(ConfigData.MomentaryColorRed, ConfigData.MomentaryColorGreen, ConfigData.MomentaryColorBlue)
        ButtonShortTermColor.BackColor = Color.FromArgb(ConfigData.ShortTermColorRed, ConfigData.ShortTermColorGreen, ConfigData.ShortTermColorBlue)
        ' These are filled only here, so the color clicks depend on Load having run. Positions 0
        ' to 2 match the indexes that the three click handlers pass to ChartColorChanger.
        ButtonArray(0) = ButtonIntegratedColor
        ButtonArray(1) = ButtonMomentaryColor
        ButtonArray(2) = ButtonShortTermColor
    End Sub

    Private Sub GetSerialPortNames()
        ComboBoxComPort.Text = ""
        For Each portName As String In My.Computer.Ports.SerialPortNames
            ComboBoxComPort.Items.Add(portName)
        Next
        If ComboBoxComPort.Items.Count > 0 Then
            ' Makes the first detected port the default whenever any ports exist.
            ComboBoxComPort.SelectedIndex = 0
        End If
    End Sub

    Private Sub SetSerialPortNames(ByVal comPort As String)
        Dim index As Integer = ComboBoxComPort.FindStringExact(comPort)
        ' FindStringExact gives -1 for a port that is not listed, which leaves the first port
        ' chosen. Index 0 is already selected, so only later positions need setting. For example,
        ' ports COM1 and COM3 with COM3 saved give index 1, which is then selected.
        If index > 0 Then
            ComboBoxComPort.SelectedIndex = index
        End If
    End Sub

    Private Sub ButtonIntegratedColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonIntegratedColor.Click

        ' ChartColorChanger returns Object, so its result is cast back here. After a cancelled
        ' dialog it returns the button's current color, so the three fields get their unchanged
        ' values again.
        Dim pickedColor As Color = CType(ChartColorChanger(0), Color)
        ConfigData.IntegratedColorRed = pickedColor.R
        ConfigData.IntegratedColorGreen = pickedColor.G
        ConfigData.IntegratedColorBlue = pickedColor.B
    End Sub


    Private Sub ButtonMomentaryColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonMomentaryColor.Click
        Dim pickedColor As Color = CType(ChartColorChanger(1), Color)
        ConfigData.MomentaryColorRed = pickedColor.R
        ConfigData.MomentaryColorGreen = pickedColor.G
        ConfigData.MomentaryColorBlue = pickedColor.B
    End Sub

    Private Sub ButtonShortTermColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonShortTermColor.Click
        Dim pickedColor As Color = CType(ChartColorChanger(2), Color)
        ConfigData.ShortTermColorRed = pickedColor.R
        ConfigData.ShortTermColorGreen = pickedColor.G
        ConfigData.ShortTermColorBlue = pickedColor.B
    End Sub

    Private Function ChartColorChanger(ByVal index As Integer)
        ' The button's back color mirrors the stored color and is the dialog's starting point. The
        ' button is then repainted with whatever color comes back.
        Dim currentColor As Color = ButtonArray(index).BackColor
        ShowColorDialog(currentColor)
        ButtonArray(index).BackColor = currentColor
        Return currentColor
    End Function

    Private Sub ShowColorDialog(ByRef targetColor As Color)
        Dim dialog As New ColorDialog

        dialog.Color = targetColor
        dialog.AllowFullOpen = True
        dialog.SolidColorOnly = False
        ' Seeds the dialog's custom-color slots with the same fixed values every time it opens.
        dialog.CustomColors = {&H33, &H66, &H99, &HCC, &H3300, &H3333, &H3366, &H3399, &H33CC, &H6600, &H6633, &H6666, &H6699, &H66CC, &H9900, &H9933}

        Dim result As DialogResult = dialog.ShowDialog()
        ' targetColor is ByRef and is replaced only on OK, so cancelling keeps the current color.
        If result = DialogResult.OK Then
            targetColor = dialog.Color
        End If
    End Sub


    Private Sub ComboBoxComPort_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxComPort.SelectedIndexChanged
        ' Each selection change, including the ones made while Load fills the list, is written
        ' into the clone.
        ConfigData.ComPort = ComboBoxComPort.Text
    End Sub

    Private Sub NumericUpDownLoudnessCycle_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub ComboBoxScale_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxScale.SelectedIndexChanged
        ' Stores the list position rather than the text, which is the same form that Load reads
        ' back.
        ConfigData.ChartScale = ComboBoxScale.SelectedIndex
    End Sub

    Private Sub NumericUpDownUpperThreshold_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub NumericUpDownLowerThreshold_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
End Class
