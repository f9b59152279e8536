<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Threshold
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
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.NumericUpDownLowerThreshold = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownUpperThreshold = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ButtonRead = New System.Windows.Forms.Button()
        Me.ButtonWrite = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.NumericUpDownLowerThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownUpperThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOK.Location = New System.Drawing.Point(149, 152)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 4
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'NumericUpDownLowerThreshold
        '
        Me.NumericUpDownLowerThreshold.BackColor = System.Drawing.Color.White
        Me.NumericUpDownLowerThreshold.DecimalPlaces = 1
        Me.NumericUpDownLowerThreshold.Enabled = False
        Me.NumericUpDownLowerThreshold.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownLowerThreshold.Location = New System.Drawing.Point(99, 44)
        Me.NumericUpDownLowerThreshold.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumericUpDownLowerThreshold.Minimum = New Decimal(New Integer() {700, 0, 0, -2147418112})
        Me.NumericUpDownLowerThreshold.Name = "NumericUpDownLowerThreshold"
        Me.NumericUpDownLowerThreshold.ReadOnly = True
        Me.NumericUpDownLowerThreshold.Size = New System.Drawing.Size(75, 19)
        Me.NumericUpDownLowerThreshold.TabIndex = 1
        Me.NumericUpDownLowerThreshold.Value = New Decimal(New Integer() {270, 0, 0, -2147418112})
        '
        'NumericUpDownUpperThreshold
        '
        Me.NumericUpDownUpperThreshold.BackColor = System.Drawing.Color.White
        Me.NumericUpDownUpperThreshold.DecimalPlaces = 1
        Me.NumericUpDownUpperThreshold.Enabled = False
        Me.NumericUpDownUpperThreshold.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownUpperThreshold.Location = New System.Drawing.Point(99, 12)
        Me.NumericUpDownUpperThreshold.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumericUpDownUpperThreshold.Minimum = New Decimal(New Integer() {700, 0, 0, -2147418112})
        Me.NumericUpDownUpperThreshold.Name = "NumericUpDownUpperThreshold"
        Me.NumericUpDownUpperThreshold.ReadOnly = True
        Me.NumericUpDownUpperThreshold.Size = New System.Drawing.Size(75, 19)
        Me.NumericUpDownUpperThreshold.TabIndex = 0
        Me.NumericUpDownUpperThreshold.Value = New Decimal(New Integer() {210, 0, 0, -2147418112})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(11, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 12)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Lower"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 12)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Upper"
        '
        'ButtonRead
        '
        Me.ButtonRead.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRead.Location = New System.Drawing.Point(68, 94)
        Me.ButtonRead.Name = "ButtonRead"
        Me.ButtonRead.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRead.TabIndex = 2
        Me.ButtonRead.Text = "Read"
        Me.ButtonRead.UseVisualStyleBackColor = True
        '
        'ButtonWrite
        '
        Me.ButtonWrite.Enabled = False
        Me.ButtonWrite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonWrite.Location = New System.Drawing.Point(149, 94)
        Me.ButtonWrite.Name = "ButtonWrite"
        Me.ButtonWrite.Size = New System.Drawing.Size(75, 23)
        Me.ButtonWrite.TabIndex = 3
        Me.ButtonWrite.Text = "Write"
        Me.ButtonWrite.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(180, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 12)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "LKFS"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(180, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 12)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "LKFS"
        '
        'Threshold
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(236, 189)
        Me.Controls.Add(Me.NumericUpDownLowerThreshold)
        Me.Controls.Add(Me.NumericUpDownUpperThreshold)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ButtonWrite)
        Me.Controls.Add(Me.ButtonRead)
        Me.Controls.Add(Me.ButtonOK)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Threshold"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Threshold"
        CType(Me.NumericUpDownLowerThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownUpperThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents NumericUpDownLowerThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownUpperThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ButtonRead As System.Windows.Forms.Button
    Friend WithEvents ButtonWrite As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
