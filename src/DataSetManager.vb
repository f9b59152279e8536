' Keeps loudness readings as rows of a four-column DataTable and exports them to CSV, through one
' shared instance. initialize must run once before SetLoudnessData, because it creates the columns
' that the row items are written to. SetLoudnessData writes each reading at saveIndex and labels
' it with a time built from that index. Resetting the index with ClearDataTable makes later
' readings overwrite rows from the top. SaveCsvFile picks a path, and CsvFileOutput writes the
' header and the rows below saveIndex while updating MainForm's progress bar and status label.
Imports System.IO
Imports System.Text

Public Class DataSetManager

    Private Shared Instance As DataSetManager = New DataSetManager()
    Private usersPath As String = "C:\Users\"
    Private savePath As String = usersPath & Environment.UserName & "\AppData\Local\Mellavik\YLM-Utility"

    Private LoudnessDataTable As New DataTable
    Private row As DataRow
    Private saveIndex As Integer = 0
    ''' <summary>
    ''' Holds the label of the most recently stored row: hours, minutes and seconds, then a double
    ''' quote and one tenths digit.
    ''' </summary>
    Private Time As String = "00:00:00""0"

    Private ChartManager1 As ChartManager
    ''' <summary>
    ''' ConvertIndexToTime multiplies the index by interval \ 100 with integer division, so at 100
    ''' each index is one tenth of a second and any value under 100 makes every label zero.
    ''' </summary>
    Private interval As Integer = 100
    Public CsvOutputIs As Boolean = True

    ''' <summary>private constructor</summary>
    Private Sub New()
        'nop
    End Sub

    ''' <summary>Get singleton instance of DataSetManager.</summary>
    ''' <returns>singleton instance of DataSetManager</returns>
    Public Shared Function GetInstance() As DataSetManager
        Return Instance
    End Function

    Public Sub initialize()
        LoudnessDataTable.Columns.Add("Time")
        LoudnessDataTable.Columns.Add("Momentary")
        LoudnessDataTable.Columns.Add("Short term")
        LoudnessDataTable.Columns.Add("Integrated")
    End Sub

    Public Sub SetConfigData(ByVal config As Config)
    End Sub

    Public Sub ClearDataTable()
        ' No rows are deleted here: new readings replace rows from the first one onward, and the
        ' export stops at the index.
        SetIndex(0)
    End Sub

    Public Sub SetLoudnessData(ByRef momentary As String, ByRef shortTerm As String, ByRef Integrated As String)
        row = LoudnessDataTable.NewRow()
        Time = ConvertIndexToTime(saveIndex)
        row.Item("Time") = Time
        row.Item("Momentary") = momentary
        row.Item("Short term") = shortTerm
        row.Item("Integrated") = Integrated

        ' Removing the row already at this position makes the insert below a replacement; when the
        ' index equals the row count, nothing is removed and the row is appended.
        If LoudnessDataTable.Rows.Count > saveIndex Then
            LoudnessDataTable.Rows.RemoveAt(saveIndex)
        End If

        LoudnessDataTable.Rows.InsertAt(row, saveIndex)

        saveIndex += 1

    End Sub

    ''' <summary>
    ''' Example with interval 100 and index 754: the tenths digit is 4, the seconds are 75 Mod 60 =
    ''' 15, the minutes are 1 and the hours are 0, giving 00:01:15"4.
    ''' </summary>
    Public Function ConvertIndexToTime(ByVal index As Integer)
        index = index * (interval \ 100)
        Dim hour As Integer
        Dim min As Integer
        Dim c100m As Integer = (index Mod 10) * 100
        c100m = CInt(c100m / 100)
        Dim second As Integer = index \ 10 Mod 60
        min = index \ 600 Mod 60
        hour = index \ 36000
        Return hour.ToString("D2") & ":" & min.ToString("D2") & ":" & second.ToString("D2") & """" & (c100m).ToString("D1")

    End Function

    Public Function GetTime()
        Return Time
    End Function

    Public Function GetIndex()
        Return saveIndex
    End Function

    Public Sub SetIndex(ByVal index As Integer)
        saveIndex = 0
    End Sub

    ''' <summary>
    ''' Returns True only when the user confirms a path and the write succeeds, and False on cancel
    ''' or on a write error.
    ''' </summary>
    Public Function SaveCsvFile()
        Dim dt As DateTime = DateTime.Now
        Dim dtStr As String = dt.ToString("yyyyMMddHHmmss")
        Dim sfd As New SaveFileDialog()

        'はじめに表示されるフォルダーを指定する
        sfd.InitialDirectory = savePath
        'はじめのファイル名を指定する
        sfd.FileName = dtStr
        '[ファイルの種類]に表示される選択肢を指定する
        sfd.Filter = "csv files(*.csv)|*.csv|すべてのファイル(*.*)|*.*"
        sfd.FilterIndex = 1
        'ダイアログのタイトルを指定する
        sfd.Title = "保存先のファイルを選択してください"
        '既に存在するファイル名が指定されたとき警告を表示する
        sfd.OverwritePrompt = True
        '存在しないパスが指定されたとき警告を表示する
        'デフォルトは「true」
        sfd.CheckPathExists = True

        'ダイアログを表示する
        If sfd.ShowDialog() = DialogResult.OK Then
            'OKボタンがクリックされたとき、選択されたファイルにCSVを出力する
            Return CsvFileOutput(sfd.FileName)
        Else
            Return False
        End If

    End Function

    Private Function CsvFileOutput(ByVal fullPath As String)
        MainForm.ToolStripProgressBarSaveCsv.Maximum = LoudnessDataTable.Rows.Count
        MainForm.ToolStripProgressBarSaveCsv.Value = 0
        MainForm.ToolStripProgressBarSaveCsv.Visible = True
        MainForm.ToolStripStatusLabel.Visible = True

        MainForm.ToolStripStatusLabel.Text = "Saving csv file."
        ' Lets the status text and progress bar paint before the synchronous write loop takes over
        ' the UI thread.
        System.Windows.Forms.Application.DoEvents()

        Dim colCount, colIndex, colMax As Integer
        Dim row As System.Data.DataRow
        Dim swCsv As StreamWriter
        Dim csvWriteCol As String
        Dim rowIndex As Integer
        Dim v As String

        Try
            '書き込むファイルが既に存在している場合は、上書きする
            swCsv = New StreamWriter(fullPath, False, New UTF8Encoding(False))

            colCount = LoudnessDataTable.Columns.Count

            colMax = colCount - 1

            For colIndex = 0 To colCount - 1
                csvWriteCol = LoudnessDataTable.Columns(colIndex).Caption
                swCsv.Write(csvWriteCol)
                If colMax > colIndex Then
                    swCsv.Write(","c) '次列があるときはカンマ
                End If
            Next colIndex

            swCsv.Write(vbCrLf)

            ' Only rows before saveIndex are written, so rows left beyond a rewound index are
            ' skipped.
            For rowIndex = 0 To saveIndex - 1
                row = LoudnessDataTable.Rows(rowIndex)

                For colIndex = 0 To colCount - 1
                    v = row(colIndex).ToString()

                    swCsv.Write(v)
                    If colMax > colIndex Then
                        swCsv.Write(","c) '次列があるときはカンマ
                    End If
                Next colIndex
                swCsv.Write(vbCrLf)
                MainForm.ToolStripProgressBarSaveCsv.Value += 1
            Next rowIndex
            swCsv.Close()
        Catch ex As Exception
            ' Any exception while writing shows this dialog, and CsvOutputIs is left as it was.
            MessageBox.Show("別プロセスで使用されているためアクセスできません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MainForm.ToolStripProgressBarSaveCsv.Visible = False
            MainForm.ToolStripStatusLabel.Visible = False

            Return False
        End Try

        Me.CsvOutputIs = True
        MainForm.ToolStripProgressBarSaveCsv.Visible = False
        MainForm.ToolStripStatusLabel.Visible = False
        Return True

    End Function

End Class
