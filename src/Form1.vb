Option Strict On

Imports System.IO

Public Class Form1

    Public Const strVersion As String = "バージョン  V1.00 "                 ' 変更した日付に書き替える

    Dim paramData As paramClass
    Dim DispImageBuf As String
    Dim fAlreadyInit As Boolean = False
    Public Const RCV_BUFSIZE As Integer = 256
    ''' <summary>
    ''' VB sizes arrays by upper bound, so this holds 257 bytes (0 to 256). The spare slot takes the
    ''' terminator written at an LF when a line has filled all 256 data bytes.
    ''' </summary>
    Dim bAryRcv(RCV_BUFSIZE) As Byte
    Dim bAryRcvLen As Integer
    Dim encSjis As Text.Encoding = System.Text.Encoding.GetEncoding("shift-jis")
    Dim cntAftRcv As Integer

    ' 擬似画面表示用
    Dim DispImageLine As Integer                'ディスプレイに表示するカウンタ
    Dim fRcvError As Boolean = False            '受信異常検出したか？
    Dim strBasePath As String
    Dim strCsvFile As String

    Public Const SOH As Byte = &H1           'control character.
    Public Const STX As Byte = &H2           'control character.
    Public Const ETX As Byte = &H3           'control character.
    Public Const EOT As Byte = &H4           'control character.
    Public Const ENQ As Byte = &H5           'control character.
    Public Const ACK As Byte = &H6           'control character.
    Public Const LF As Byte = &HA            'control character.
    Public Const CR As Byte = &HD            'control character.
    Public Const NAK As Byte = &H15          'control character.
    Public Const CAN As Byte = &H18          'control character.
    Public Const ESC As Byte = &H1B          'control character.
    Public Const FS As Byte = &H1C           'control character.
    Public Const RS As Byte = &H1E           'control character.


    Dim aryCtrlStr() As String = {
                "NUL",  'ヌル                                 Null
                "SOH",  'コントロールコード (ヘッダー開始)    SOH (Start Of Heading) 
                "STX",  'テキスト開始                         STX (Start of Text)
                "ETX",  'テキスト終了                         ETX (End of Text )
                "EOT",  '伝送終了(通信伝送制御)               EOT (End of Transmission)
                "ENQ",  '要求(通信伝送制御)                   ENQ (Enquiry)
                "ACK",  '受信確認(通信伝送制御)               ACK (Acknowledge)
                "BEL",  'ベル ( 発信または警報 )              BEL (Bell)
                "BS",   'バックスペース                       BS (Backspace)
                "HT",   '水平タブ                             HT (Horizontal Tab)
                "LF",   '改行(ラインフィード)                 LF (Line Feed)
                "VT",   '垂直タブ                             VT (Vertical Tab)
                "FF",   '改頁(フォームフィード)               FF (Form Feed)
                "CR",   '行頭に戻す(キャリッジリターン)       CR (Carriage Return)
                "SO",   '符号切換え開始                       SO (Shift Out)
                "SI",   '符号切換え終了                       SI (Shift In)
                "DLE",  'データリンクエスケープ(通信制御)    DLE (Data Link Escape)
                "DC1",  '装置制御1                            DC1 (Device Control 1)
                "DC2",  '装置制御2                            DC2 (Device Control 2)
                "DC3",  '装置制御3                            DC3 (Device Control 3)
                "DC4",  '装置制御4                            DC4 (Device Control 4)
                "NAK",  '受信失敗(通信制御)                   NAK (Negative Acknowledge)
                "SYN",  '同期待ち(通信制御)                   SYN (Synchronous Idle)
                "ETB",  '転送単位の終了                       ETB (End of Transmission Block)
                "CAN",  '中止(取消し)                         CAN (Cancel)
                "EM",   '媒体終端                             EM (End of Medium)
                "SUB",  '置換え                               SUB (Substitution)
                "ESC",  'エスケープ                           ESC (Escape)
                "FS",   'ファイル分離(ファイルセパレータ)     FS (File Separator)
                "GS",   'グループ分離(グループセパレータ)     GS (Group Separator)
                "RS",   '項目分離コード                       RS (Record Separator)
                "US",   'ユニット分離                         US (Unit Separator)
                "SP"}   ' スペース

    Public Delegate Sub DispMessageDelegate(ByVal s As String)                  'デリゲートの宣言(引数をもつサブルーチン)
    Private Sub DispMessage(ByVal s As String)
        ' DataReceived runs on a thread other than the UI thread. Controls may be touched only on
        ' the UI thread, so the call is queued there through BeginInvoke, which does not wait: the
        ' UI thread may itself be waiting in SerialPort1.Close for the handler to end.
        If (Me.InvokeRequired) Then  '異なったスレッドから呼ばれたかを調べる
            Dim Dlgt As New DispMessageDelegate(AddressOf DispMessage)          '専用の処理のためのデリゲートを作成し、
            Me.BeginInvoke(Dlgt, New Object() {s})                              '自分自身がもつイベントハンドラを呼ぶ
        Else
            MsgText.Text = s                                                       'メッセージボックスへの表示
        End If
    End Sub

    ''' <summary>
    ''' データを表示
    ''' </summary>
    ''' <param name="s"></param>
    Public Delegate Sub DispImageDelegate(ByVal s As String)                    'デリゲートの宣言(引数をもつサブルーチン)
    Private Sub DispImage(ByVal s As String)
        If (Me.InvokeRequired) Then  '異なったスレッドから呼ばれたかを調べる
            Dim Dlgt As New DispImageDelegate(AddressOf DispImage)              '専用の処理のためのデリゲートを作成し、
            Me.BeginInvoke(Dlgt, New Object() {s})                              '自分自身がもつイベントハンドラを呼ぶ
        Else
            ImageText.Text = s
            ' Moving the caret to the end keeps the latest lines in view.
            ImageText.SelectionStart = ImageText.TextLength
            ImageText.Focus()
            ImageText.ScrollToCaret()
        End If
    End Sub

    ''' <summary>
    ''' ピン状態表示
    ''' </summary>
    Public Delegate Sub DispPinStatusDelegate()    'デリゲートの宣言(引数を持たない)
    Private Sub DispPinStatus()

        ' Form1_Load sets fAlreadyInit before serialInit, so the start shows the lines' state.
        If (Not fAlreadyInit) Then Return
        If (Me.InvokeRequired) Then  '異なったスレッドから呼ばれたかを調べる
            Dim Dlgt As New DispPinStatusDelegate(AddressOf DispPinStatus)      '専用の処理のためのデリゲートを作成し、
            Me.BeginInvoke(Dlgt)                                                '自分自身がもつイベントハンドラを呼ぶ
        Else
            If (SerialPort1.IsOpen()) Then
                If (SerialPort1.CtsHolding) Then
                    StatusLabelCts.Text = "CTS:○"
                Else
                    StatusLabelCts.Text = "CTS:－"
                End If
                If (SerialPort1.DsrHolding) Then
                    StatusLabelDsr.Text = "DSR:○"
                Else
                    StatusLabelDsr.Text = "DSR:－"
                End If
            Else
                StatusLabelCts.Text = "CTS:－"
                StatusLabelDsr.Text = "DSR:－"

            End If
        End If
    End Sub

    Public Delegate Sub DispRcvLineDelegate(ByVal s As String)                  'デリゲートの宣言(引数をもつサブルーチン)
    Private Sub DispRcvLine(ByVal s As String)
        If (Me.InvokeRequired) Then  '異なったスレッドから呼ばれたかを調べる
            Dim Dlgt As New DispRcvLineDelegate(AddressOf DispRcvLine)          '専用の処理のためのデリゲートを作成し、
            Me.BeginInvoke(Dlgt, New Object() {s})                              '自分自身がもつイベントハンドラを呼ぶ
        Else
            TextBoxRcvLine.Text = s                                      'メッセージボックスへの表示
        End If
    End Sub

    Public ReadOnly Property Version() As String
        Get
            Return strVersion
        End Get
    End Property

    ''' <summary>
    ''' 設定を行うダイアログの表示
    ''' </summary>
    Private Sub 設定ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 設定ToolStripMenuItem.Click
        Using myDialog As New Dialog1
            myDialog.workParam = paramData
            myDialog.ports = IO.Ports.SerialPort.GetPortNames
            If (myDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                paramData = myDialog.workParam
                DispSaveFolder()
                serialInit()
                ' A failed save only shows the message, after serialInit has set its own. The new
                ' settings are still used and the port is reopened.
                If Not paramData.WriteParameter Then
                    MsgText.Text = paramData.errMessage
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' シリアルポートの再接続を行う
    ''' </summary>
    Private Sub 再接続ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 再接続ToolStripMenuItem.Click
        serialInit()
    End Sub

    Private Sub バージョンToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョンToolStripMenuItem.Click
        Using myDialog2 As New Dialog2
            myDialog2.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' アプリケーションの終了を行う
    ''' </summary>
    Private Sub 終了xToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了xToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'セットアップからパラメータの取得
        paramData = New paramClass
        With paramData
            Dim fReadParam As Boolean = .ReadParameter()
            ' シリアルポートの設定
            fAlreadyInit = True
            serialInit()
            ' serialInit sets MsgText, so a read error is shown after it.
            If (Not fReadParam) Then MsgText.Text = .errMessage

            ' その他初期化
            cntAftRcv = 0

            ' タイマー開始
            Timer1.Interval = 45  'msec 制御用
            Timer1.Start()
            DispSaveFolder()
        End With
        ' Hidden to match CheckBoxDisp, which starts unchecked.
        ImageText.Visible = False
        ' This empties strCsvFile so Open has no target until something is saved.
        MakeFilePath()

    End Sub

    ''' <summary>
    ''' シリアルポートの初期化を行う
    ''' </summary>
    Private Sub serialInit()
        Dim p As String ' parity
        Dim b As String ' stop bit

        ' PortName cannot be changed while the port is open. Receive state is also reset, so a
        ' partial line from the old settings is not joined to new data.
        If (SerialPort1.IsOpen) Then SerialPort1.Close()
        DispImageBuf = ""
        DispImageLine = 0
        DispRcvLine(DispImageLine.ToString)
        bAryRcvLen = 0
        fRcvError = False
        With paramData
            MsgText.Text = "通信ポートを開きます"
            ' The setters below throw on an empty port name or a baud rate under 1.
            Try
                SerialPort1.PortName = .PortName                                 'ポート
                SerialPort1.BaudRate = .BaudRate                                 'ボーレート
                SerialPort1.DataBits = .DataBits                                 'データビット
                SerialPort1.Parity = .Parity                                     'パリティ
                SerialPort1.StopBits = .StopBits                                 'ストップビット
                SerialPort1.Handshake = .Handshake                               'フロー
                SerialPort1.DtrEnable = .DtrEnable                               'DTR制御
                SerialPort1.RtsEnable = .RtsEnable                               'RTS制御
                SerialPort1.Open()
                MsgText.Text = "通信ポートを開きました"
            Catch ex1 As System.InvalidOperationException
                MsgText.Text = "既に…" & ex1.Message
            Catch ex2 As System.ArgumentOutOfRangeException
                MsgText.Text = "ﾌﾟﾛﾊﾟﾃｨが無効：" & ex2.Message
            Catch ex3 As System.ArgumentException
                MsgText.Text = "ポート名が？" & ex3.Message
            Catch ex4 As System.IO.IOException
                MsgText.Text = "ポートが無効あるいは設定に失敗：" & ex4.Message
            Catch ex5 As System.UnauthorizedAccessException
                MsgText.Text = "ポートへのアクセス拒否：" & ex5.Message
            Catch ex6 As Exception
                MsgText.Text = (ex6.Message)
            End Try
            ' Mark and Space are shown as None, and any stop-bit setting but One is shown as 2.
            Select Case .Parity
                Case IO.Ports.Parity.Odd
                    p = "Odd"
                Case IO.Ports.Parity.Even
                    p = "Even"
                Case Else
                    p = "None"
            End Select
            If (.StopBits = IO.Ports.StopBits.One) Then
                b = "1"
            Else
                b = "2"
            End If
            ' For example, "COM3:9600,8,None,1".
            StatusLabel.Text = .PortName & ":" & CStr(.BaudRate) & "," & CStr(.DataBits) & "," & p & "," & b
            DispPinStatus()
        End With
    End Sub


    ''' <summary>
    ''' シリアルポートコントロールのデータ受信
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        ' Each DataReceived event reads into this local array and hands it to RcvFunc whenever
        ' RCV_BUFSIZE bytes have been read, then at the end.
        Dim bAryRead(RCV_BUFSIZE) As Byte
        Dim cntRcv As Integer

        cntRcv = 0
        Try
            While (SerialPort1.BytesToRead > 0)                                     '受信バッファにデータがある間繰り返す
                If (cntRcv < RCV_BUFSIZE) Then                                      'バッファをオーバーしないなら
                    bAryRead(cntRcv) = CByte(SerialPort1.ReadByte())                '１バイト読む
                    cntRcv += 1
                Else
                    ' A full array is handed on, and reading goes on from its start.
                    RcvFunc(bAryRead, cntRcv)
                    cntRcv = 0
                End If
            End While
        Catch ex As Exception
            DispMessage("受信エラー (" & ex.Message & ")")
        End Try
        ' This runs even after a read exception, with the bytes read so far. When cntRcv is 0
        ' nothing happens.
        RcvFunc(bAryRead, cntRcv)
        DispPinStatus()
    End Sub

    Private Sub SerialPort1_PinChanged(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialPinChangedEventArgs) Handles SerialPort1.PinChanged
        DispPinStatus()
    End Sub


    Private Sub RcvFunc(ByVal byteRcv() As Byte, ByVal byteLen As Integer)
        Dim s As String
        Dim i As Integer
        Dim c As Byte

        For i = 0 To byteLen - 1
            c = byteRcv(i)
            Select Case c
                Case LF
                    ' The terminator is counted and then left out by the length-1 below. For
                    ' example, "12,34" is 5 bytes, bAryRcvLen becomes 6, and 5 bytes are decoded.
                    bAryRcv(bAryRcvLen) = 0
                    bAryRcvLen += 1
                    s = Me.encSjis.GetString(bAryRcv, 0, bAryRcvLen - 1)
                    ' Lines are stored with CRLF whether the instrument sent LF or CRLF. The
                    ' buffer grows until ClearRcvData.
                    DispImageBuf &= s & vbCrLf
                    DispImageLine += 1
                    bAryRcvLen = 0
                    DispRcvLine(CStr(DispImageLine))               '受信ラインの処理
                    If CheckBoxACK.Checked Then                         ' ACKレスポンス
                        ' CheckBoxACK is hidden but checked in the designer, so by default one ACK
                        ' byte is sent after every line.
                        SerialPort1.Write(Chr(ACK))
                    End If
                    ' Timer1 ticks every 45 ms: 50 ticks is about 2.25 s after an LF, and 30 ticks
                    ' (below) about 1.35 s after any other byte. The display updates only once
                    ' this countdown reaches zero.
                    cntAftRcv = 50                                      ' 約２秒後にイメージ表示
                Case Else
                    ' CR is dropped, so CRLF and bare LF end a line the same way.
                    If (c <> CR) Then
                        If (bAryRcvLen < RCV_BUFSIZE) Then
                            bAryRcv(bAryRcvLen) = byteRcv(i)
                            bAryRcvLen = bAryRcvLen + 1
                        Else
                            If (Not fRcvError) Then
                                fRcvError = True
                                DispMessage("受信データ異常 ※<LF>無し")
                            End If
                        End If
                    End If
                    cntAftRcv = 30
            End Select
        Next
    End Sub


    ''' <summary>
    ''' フォルダパスの存在チェック
    ''' </summary>
    Private Sub DispSaveFolder()
        If (Directory.Exists(paramData.FolderPath)) Then
            TextBoxFilename.Text = "保存先:" & Chr(34) & paramData.FolderPath & Chr(34)
            TextBoxFilename.BackColor = SystemColors.Control
        Else
            TextBoxFilename.Text = "保存先:×" & Chr(34) & paramData.FolderPath & Chr(34)
            TextBoxFilename.BackColor = Color.LightPink
        End If
        ' The box is enabled only while it shows the path of a saved file.
        TextBoxFilename.Enabled = False
    End Sub

    ''' <summary>
    ''' 受信データのクリア
    ''' </summary>
    Private Sub ClearRcvData()
        fRcvError = False
        bAryRcvLen = 0
        DispImageBuf = ""
        DispImageLine = 0
        ImageText.Text = ""
        DispRcvLine(DispImageLine.ToString)
    End Sub

    ''' <summary>
    ''' 受信データクリア
    ''' </summary>
    Private Sub ButtonCls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCls.Click
        ClearRcvData()
        MsgText.Text = ""
    End Sub

    ''' <summary>
    ''' 受信データのファイル書き込み
    ''' </summary>
    Private Sub ButtonWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWrite.Click
        Dim tmnow As Date = Date.Now
        fRcvError = False

        If (Directory.Exists(paramData.FolderPath)) Then
            ' The name has second resolution. Two saves in the same second use the same file, and
            ' since the writer appends, the second save is added to the first.
            strCsvFile = paramData.FolderPath & "\" & tmnow.ToString("yyMMddHHmmss") & ".csv"       '日付をつけてファイル保存！
            ' A folder that cannot be written to shows why, and the lines are kept.
            Try
                ' Encoding.Default is the system ANSI code page.
                Dim sw As New StreamWriter(strCsvFile, True, System.Text.Encoding.Default)          'StreamWriterを作成する
                ' This saves ImageText, not DispImageBuf. ImageText gets the buffer only when the
                ' timer countdown ends, and it keeps that text while hidden.
                sw.Write(ImageText.Text)                                'ファイルに書き込む
                sw.Close()                                              '閉じる
            Catch ex As Exception
                MsgText.Text = "CSVファイルを作成できません：" & ex.Message
                Return
            End Try
            TextBoxFilename.BackColor = SystemColors.Control
            TextBoxFilename.Text = strCsvFile                               'メッセージ欄
            TextBoxFilename.Enabled = True
            MsgText.Text = "CSVファイルを作成しました"
            ' The data is cleared before the dialog, so a cancelled open does not keep the saved
            ' lines for the next save.
            ClearRcvData()
            Dim result = MessageBox.Show("CSVファイルを開きます", "開く", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)

            If result = DialogResult.OK Then
                Process.Start(strCsvFile)
            End If
        Else
            DispSaveFolder()
            MsgText.Text = "※指定フォルダが存在しません"
        End If
    End Sub

    ''' <summary>
    ''' strCsvFile is empty until the first save, so the button does nothing before then.
    ''' </summary>
    Private Sub ButtonOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpen.Click
        If (System.IO.File.Exists(strCsvFile)) Then Process.Start(strCsvFile)

    End Sub

    Private Sub MakeFilePath()
        strBasePath = paramData.FolderPath()

        strCsvFile = ""


    End Sub
    ''' <summary>
    ''' データの受信終了
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' While no complete line has been counted, ClearRcvData runs once the countdown has run
        ' out, so a partial line is kept while its bytes are still coming. It resets the partial
        ' line length and fRcvError and empties ImageText.
        If (DispImageLine > 0) Then                   ' バッファに入っているなら
            If (cntAftRcv > 0) Then
                cntAftRcv -= 1
                If (cntAftRcv = 0) Then
                    DispImage(DispImageBuf)               ' タイムアウトで表示させる
                    ButtonWrite.Enabled = True
                    ButtonCls.Enabled = True
                    ButtonOpen.Enabled = True
                    DispSaveFolder()
                    MsgText.Text = "受信しました"
                ElseIf (ButtonWrite.Enabled = True) Then
                    ButtonWrite.Enabled = False
                    ButtonCls.Enabled = False
                    ButtonOpen.Enabled = False
                    MsgText.Text = "受信中…"
                    TextBoxFilename.Text = ""
                    TextBoxFilename.Enabled = False
                End If
            End If
        ElseIf (cntAftRcv > 0) Then
            cntAftRcv -= 1
        Else
            ClearRcvData()
        End If

    End Sub


    ''' <summary>
    ''' 画面表示イメージのON/OFF制御
    ''' </summary>
    Private Sub CheckBoxDisp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxDisp.CheckedChanged
        If (CheckBoxDisp.Checked) Then
            ImageText.Visible = True
        Else
            ImageText.Visible = False
        End If
    End Sub
End Class
