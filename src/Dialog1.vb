' Edits the serial-port and display settings held in workParam through a modal dialog. Load copies
' workParam and the ports list into the controls. OK_Button_Click checks the two numeric fields,
' writes every control back into workParam and closes with DialogResult.OK, while Cancel closes
' without writing anything. The caller must set workParam and ports before the form loads. The CSV
' output folder can be typed, chosen with FolderBrowserDialog1, or dropped onto the form, and two
' CheckedChanged handlers keep the display checkboxes' enabled state and label in step.
Imports System.IO.Ports

Public Class Dialog1
    ''' <summary>
    ''' Read by Load and overwritten only by OK_Button_Click, so it must be assigned before the
    ''' dialog is shown.
    ''' </summary>
    Public workParam As paramClass
    ''' <summary>
    ''' Port names offered in PortNameCombo. If this is Nothing, the For Each in Load throws.
    ''' </summary>
    Public ports() As String

    ''' <summary>
    ''' ファイル または フォルダ を、ここへドラッグした時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Dialog1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' コントロール内にドラッグされたとき実行される
        ' ドラッグされたデータ形式を調べ、ファイルのときはコピーとする
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Only file-list data is accepted; any other drag shows the no-drop cursor, and
            ' DragDrop is not raised for it.
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' ファイル または フォルダ を、ここへドロップした時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Dialog1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' コントロール内にドロップされたとき実行される
        ' ドロップされたすべてのファイル名を取得する
        Dim fileName As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())

        'フォルダの場合
        If System.IO.Directory.Exists(fileName(0)) Then
            ' Only the first dropped item is used. If it is neither an existing folder nor an
            ' existing file, the text box keeps its value.
            Me.TextBoxOutputFolder.Text = fileName(0)
            Exit Sub
        End If

        'ファイルの場合
        If System.IO.File.Exists(fileName(0)) Then
            'フォルダだけとりだして、そのフォルダを出力先フォルダとして登録する
            Me.TextBoxOutputFolder.Text = IO.Path.GetDirectoryName(fileName(0))
        End If

    End Sub
    ''' <summary>
    ''' ダイアログの初期設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim port As String
        With workParam
            ' The saved PortName is set as free text after the list is filled, so a port no longer
            ' in ports still appears.
            For Each port In ports
                PortNameCombo.Items.Add(port)
            Next
            PortNameCombo.Text = .PortName

            BaudRateCombo.Text = CStr(.BaudRate)

            ' Any DataBits value other than 7 selects 8 bit, and OK then saves it as 8.
            If .DataBits = 7 Then
                DataLen7bit.Checked = True
            Else
                DataLen8bit.Checked = True
            End If

            ' Parity values other than Odd and Even, such as Mark or Space, are shown as None and
            ' are saved as None on OK.
            Select Case .Parity
                Case Parity.Odd
                    ParityOdd.Checked = True
                Case Parity.Even
                    ParityEven.Checked = True
                Case Else
                    ParityNone.Checked = True
            End Select

            ' Anything other than One, including OnePointFive, selects the two-stop-bit button.
            If .StopBits = System.IO.Ports.StopBits.One Then
                StopBit1.Checked = True
            Else
                StopBit2.Checked = True
            End If

            ' Only RequestToSend is kept; XOnXOff or RequestToSendXOnXOff show as no flow control.
            If .Handshake = System.IO.Ports.Handshake.RequestToSend Then
                FlowCtrlRts.Checked = True
            Else
                FlowCtrlNone.Checked = True
            End If

            If .DtrEnable = False Then
                DtrEnableFalse.Checked = True
            Else
                DtrEnableTrue.Checked = True
            End If

            If .RtsEnable = False Then
                RtsEnableFalse.Checked = True
            Else
                RtsEnableTrue.Checked = True
            End If

            If .SpaseDisp Then
                SpaceDsp.Checked = True
            Else
                SpaceDsp.Checked = False
            End If

            ' The label matches what CodeDsp_CheckedChanged sets, because the checkbox state and
            ' the label must agree when the form opens.
            If .CodeDisp Then
                CodeDsp.Checked = True
                SpaceDsp.Text = "空白を<20>で表示"
            Else
                CodeDsp.Checked = False
                SpaceDsp.Text = "空白を<SP>で表示"
            End If

            ' AllCodeDsp overrides the other two display options, so they are greyed out here as
            ' well as in AllCodeDsp_CheckedChanged.
            If .AllCodeDisp Then
                AllCodeDsp.Checked = True
                CodeDsp.Enabled = False
                SpaceDsp.Enabled = False
            Else
                AllCodeDsp.Checked = False
                CodeDsp.Enabled = True
                SpaceDsp.Enabled = True
            End If

            IntervalTextBox.Text = CStr(.Interval)

            Me.TextBoxOutputFolder.Text = .FolderPath
        End With
    End Sub
    ''' <summary>
    ''' ＯＫボタンが押された時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim baudRate, interval As Integer
        ' CInt throws on text that is not a number, so both are converted before anything is
        ' written: then workParam stays unchanged and the dialog stays open.
        Try
            baudRate = CInt(BaudRateCombo.Text)
            interval = CInt(IntervalTextBox.Text)
        Catch ex As Exception
            MessageBox.Show("数値が無効：" & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End Try
        ' Every field is written from the controls, so values that Load mapped onto the nearest
        ' option (for example Mark parity) are replaced here.
        With workParam
            .PortName = PortNameCombo.Text
            .BaudRate = baudRate

            If DataLen7bit.Checked Then
                .DataBits = 7
            Else
                .DataBits = 8
            End If

            If ParityOdd.Checked Then
                .Parity = Parity.Odd
            ElseIf ParityEven.Checked Then
                .Parity = Parity.Even
            Else
                .Parity = Parity.None
            End If

            If StopBit1.Checked Then
                .StopBits = StopBits.One
            Else
                .StopBits = StopBits.Two
            End If

            If FlowCtrlRts.Checked Then
                .Handshake = Handshake.RequestToSend
            Else
                .Handshake = Handshake.None
            End If

            .DtrEnable = DtrEnableTrue.Checked
            .RtsEnable = RtsEnableTrue.Checked
            ' Disabled checkboxes still keep their Checked state, so these are saved even when
            ' AllCodeDsp has them greyed out.
            .SpaseDisp = SpaceDsp.Checked
            .CodeDisp = CodeDsp.Checked
            .AllCodeDisp = AllCodeDsp.Checked
            .Interval = interval

            .FolderPath = Me.TextBoxOutputFolder.Text

            ' Setting DialogResult already ends a modal dialog; Close makes the same happen when
            ' the form is shown modelessly.
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End With
    End Sub

    ''' <summary>
    ''' キャンセルボタン押下時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' workParam is left untouched, so the caller can tell from Cancel that nothing was
        ' applied.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' すべてキャラクタコード表示のチェックが変更された時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AllCodeDsp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllCodeDsp.CheckedChanged
        ' Editing of the per-code options is blocked while all-code display is on.
        If AllCodeDsp.Checked Then
            CodeDsp.Enabled = False
            SpaceDsp.Enabled = False
        Else
            CodeDsp.Enabled = True
            SpaceDsp.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' コード表示（<20> or <SP>）の指定が変更された時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CodeDsp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodeDsp.CheckedChanged
        ' The label describes how the space character will be shown: as its hex code 20 when codes
        ' are displayed, otherwise as <SP>.
        If CodeDsp.Checked Then
            SpaceDsp.Text = "空白を<20>で表示"
        Else
            SpaceDsp.Text = "空白を<SP>で表示"
        End If
    End Sub

    '-------------------------------------
    '
    'CSVファイル出力先フォルダ指定
    '
    '-------------------------------------
    Private Sub ButtonFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFolder.Click
        Dim frmdlgResult As System.Windows.Forms.DialogResult

        With FolderBrowserDialog1
            'ダイアログボックスに表示する説明を設定する
            .Description = "CSVファイルを格納するフォルダを指定してください"

            '初期表示するフォルダのパスを「SelectedPath」プロパティに設定する
            .SelectedPath = TextBoxOutputFolder.Text

            'ダイアログを表示する
            frmdlgResult = .ShowDialog()

            ' On Cancel, the typed or dropped folder is kept. An empty or missing path in the text
            ' box simply gives the browser its default start folder.
            If frmdlgResult = Windows.Forms.DialogResult.OK Then
                TextBoxOutputFolder.Text = .SelectedPath
            End If

        End With
    End Sub
End Class
