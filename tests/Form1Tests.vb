''' <summary>The jobs of the main window, through Form1 as the program starts it.</summary>
Public Class Form1Tests
    Implements IDisposable
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own pty pair.
    ''' </summary>
    Private ReadOnly line As New SerialLine
    ''' <summary>
    ''' Created under the line's temporary directory (Port plus '-csv'), so SerialLine.Dispose
    ''' removes it together with any saved CSV files.
    ''' </summary>
    Private ReadOnly folder As String = IO.Directory.CreateDirectory(line.Port & "-csv").FullName
    Private f As Form1
    ' Three lines as the instrument sends them (CR LF, and a bare LF), and as the display shows them.
    Private Const Sent As String = "12,34" & vbCrLf & "テスト,56" & vbCrLf & "7" & vbLf
    ''' <summary>
    ''' Identical to Sent except for the last line's bare LF, which the display turns into CR LF.
    ''' </summary>
    Private Const Shown As String = "12,34" & vbCrLf & "テスト,56" & vbCrLf & "7" & vbCrLf

    ''' <summary>
    ''' The settings file is deleted last so the next test starts from defaults or from what it
    ''' writes itself; File.Delete does not throw when the file is already gone.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If f IsNot Nothing Then f.Dispose()
        line.Dispose()
        IO.File.Delete(SettingsFile)
    End Sub

    ''' <summary>Sends three lines and waits until the display shows them.</summary>
    Private Sub ReceiveThree()
        Send(f, line, Sent)
        ' The form shows this message only after its countdown, once the lines are in ImageText.
        Pump(Function() f.MsgText.Text = "受信しました")
    End Sub

    <Fact>
    Sub StartsWithDefaultsAndReportsAPortThatCannotOpen()
        ' Without a settings file the status line is built from the paramClass defaults: COM1,
        ' 9600, 8 data bits, Parity.None, and StopBits.Two shown as 2.
        IO.File.Delete(SettingsFile)
        f = New Form1
        f.Show()
        Assert.Equal("COM1:9600,8,None,2", f.StatusLabel.Text)
        Assert.Equal("保存先:""" & Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & """", f.TextBoxFilename.Text)
        Assert.StartsWith("ポートが無効あるいは設定に失敗：", f.MsgText.Text)
        f.Dispose()
        ' An empty port name is reported with a different message than a port that fails to open.
        f = StartForm("", folder)
        Assert.StartsWith("ポート名が？", f.MsgText.Text)
    End Sub

    <Fact>
    Sub ReceivesLinesAnswersEachWithAckAndShowsThemAfterTheCountdown()
        f = StartForm(line.Port, folder)
        Assert.Equal("通信ポートを開きました", f.MsgText.Text)
        Assert.Equal("CTS:○", f.StatusLabelCts.Text)
        Assert.Equal("DSR:○", f.StatusLabelDsr.Text)
        Send(f, line, Sent)
        ' The count rises as soon as the bytes are handled, before the countdown ends.
        Assert.Equal("3", f.TextBoxRcvLine.Text)
        For i = 1 To 3
            ' One ACK comes back per received line; Instrument's 3000 ms ReadTimeout makes a
            ' missing ACK fail with a timeout.
            Assert.Equal(Form1.ACK, CByte(line.Instrument.ReadByte()))
        Next
        Pump(Function() f.MsgText.Text = "受信中…")
        ' During the countdown the lines are counted but not yet displayed.
        Assert.Equal("", f.ImageText.Text)
        Pump(Function() f.MsgText.Text = "受信しました")
        Assert.Equal(Shown, f.ImageText.Text)
        ' Exactly three bytes came back, so nothing but the ACKs was sent.
        Assert.Equal(0, line.Instrument.BytesToRead)
    End Sub

    <Fact>
    Sub AFirstLineThatArrivesInPiecesIsKeptWhole()
        f = StartForm(line.Port, folder)
        Send(f, line, "abcdef,")
        Dim pause = Stopwatch.StartNew()
        ' Pump keeps running the window's messages and timer for 300 ms, so the partial line sits
        ' in the form across timer ticks.
        Pump(Function() pause.ElapsedMilliseconds > 300)
        Send(f, line, "123" & vbCrLf)
        Pump(Function() f.MsgText.Text = "受信しました")
        ' Both pieces end up as one line, not as 'abcdef,' and '123'.
        Assert.Equal("abcdef,123" & vbCrLf, f.ImageText.Text)
    End Sub

    <Fact>
    Sub TheReceiveHandlerDoesNotWaitForTheWindow()
        f = StartForm(line.Port, folder)
        ' The text goes straight to the instrument rather than through Send, so that DataReceived
        ' can be raised from another thread below.
        line.Instrument.Write("12,34" & vbLf)
        Pump(Function() f.SerialPort1.BytesToRead = 6)
        ' The window's thread waits here without running its messages, as in SerialPort.Close.
        Assert.True(Task.Run(Sub() Launcher.Launcher.RaiseDataReceived(f.SerialPort1)).Wait(3000))
        ' The task above finished within 3 s while the window's thread was blocked, so the handler
        ' did not wait for it; the count reaches 1 once messages run again.
        Pump(Function() f.TextBoxRcvLine.Text = "1")
    End Sub

    <Fact>
    Sub DisplayCheckBoxShowsAndHidesTheLines()
        f = StartForm(line.Port, folder)
        Assert.False(f.ImageText.Visible)
        f.CheckBoxDisp.Checked = True
        Assert.True(f.ImageText.Visible)
        f.CheckBoxDisp.Checked = False
        Assert.False(f.ImageText.Visible)
    End Sub

    <Fact>
    Sub OnlyALineLongerThanTheBufferIsReported()
        f = StartForm(line.Port, folder)
        ' Two reads, each within the 256 bytes that one DataReceived takes, make one line of 300.
        Send(f, line, New String("1"c, 200))
        ' 200 bytes without an LF are still within the buffer, so no error is shown yet.
        Assert.Equal("通信ポートを開きました", f.MsgText.Text)
        Send(f, line, New String("2"c, 100))
        ' 300 bytes without any LF exceed the 256-byte limit and are reported, and no line is
        ' counted.
        Assert.Equal("受信データ異常 ※<LF>無し", f.MsgText.Text)
        Assert.Equal("0", f.TextBoxRcvLine.Text)
        ' Ten lines, 300 bytes, waiting at one DataReceived are all taken.
        f.再接続ToolStripMenuItem.PerformClick()
        ' Each line is 10+1+10+1+6 characters plus CR LF, 30 bytes, so ten lines total 300.
        Send(f, line, String.Concat(Enumerable.Repeat("1234567890,1234567890,123456" & vbCrLf, 10)))
        Assert.Equal("通信ポートを開きました", f.MsgText.Text)
        ' The burst exceeds 256 bytes, but every line in it ends with an LF, so all ten count and
        ' no error is shown.
        Assert.Equal("10", f.TextBoxRcvLine.Text)
    End Sub

    <Fact>
    Sub ClearEmptiesTheLinesAndTheCount()
        f = StartForm(line.Port, folder)
        ReceiveThree()
        ' Clear empties the display and the count, and also blanks the message.
        f.ButtonCls.PerformClick()
        Assert.Equal("", f.ImageText.Text)
        Assert.Equal("0", f.TextBoxRcvLine.Text)
        Assert.Equal("", f.MsgText.Text)
    End Sub

    <Fact>
    Sub SaveWritesTheShownLinesToATimeNamedFileAndClears()
        f = StartForm(line.Port, folder)
        ReceiveThree()
        Dim prompt As String = Nothing
        ' The form asks whether to open the saved file in a message box titled 開く; the test
        ' records the title and answers Cancel.
        WhenOpen(Function(d) d.GetType().Name = "MessageBoxForm",
                 Sub(d)
                     prompt = d.Text
                     d.DialogResult = DialogResult.Cancel
                 End Sub)
        f.ButtonWrite.PerformClick()
        Assert.Equal("開く", prompt)
        Dim file = Assert.Single(IO.Directory.GetFiles(folder))
        ' The name is twelve digits plus .csv, and it is the only file the save created.
        Assert.Matches("^\d{12}\.csv$", IO.Path.GetFileName(file))
        ' The file holds the displayed text, with the bare LF already turned into CR LF.
        Assert.Equal(Shown, IO.File.ReadAllText(file))
        ' The shown path joins the folder and the file name with a backslash.
        Assert.Equal(folder & "\" & IO.Path.GetFileName(file), f.TextBoxFilename.Text)
        Assert.Equal("CSVファイルを作成しました", f.MsgText.Text)
        ' A successful save also clears the count and the display.
        Assert.Equal("0", f.TextBoxRcvLine.Text)
        Assert.Equal("", f.ImageText.Text)
    End Sub

    <Fact>
    Sub SaveToAMissingOrUnwritableFolderSaysSoAndKeepsTheLines()
        ' A folder that does not exist is flagged in pink as soon as the window starts.
        f = StartForm(line.Port, folder & "/gone")
        Assert.Equal(Drawing.Color.LightPink, f.TextBoxFilename.BackColor)
        ReceiveThree()
        f.ButtonWrite.PerformClick()
        Assert.Equal("※指定フォルダが存在しません", f.MsgText.Text)
        Assert.Equal("保存先:×""" & folder & "/gone""", f.TextBoxFilename.Text)
        ' Nothing is written in the parent folder, and the count of 3 stays.
        Assert.Empty(IO.Directory.GetFileSystemEntries(folder))
        Assert.Equal("3", f.TextBoxRcvLine.Text)
        f.Dispose()
        ' /proc exists but refuses new regular files, so creating the file itself fails and the
        ' lines stay shown.
        f = StartForm(line.Port, "/proc")
        ReceiveThree()
        f.ButtonWrite.PerformClick()
        Assert.StartsWith("CSVファイルを作成できません：", f.MsgText.Text)
        Assert.Equal(Shown, f.ImageText.Text)
    End Sub

    <Fact>
    Sub OpenDoesNothingBeforeTheFirstSave()
        f = StartForm(line.Port, folder)
        ' Before any save there is no file to open, so the click changes neither the message nor
        ' the folder.
        f.ButtonOpen.PerformClick()
        Assert.Equal("通信ポートを開きました", f.MsgText.Text)
        Assert.Empty(IO.Directory.GetFileSystemEntries(folder))
    End Sub

    <Fact>
    Sub ReconnectReopensThePortAndDropsThePartialLine()
        f = StartForm(line.Port, folder)
        ReceiveThree()
        ' 'abc' has no line end, so it is held as a partial line when the port is reopened.
        Send(f, line, "abc")
        f.再接続ToolStripMenuItem.PerformClick()
        Assert.True(f.SerialPort1.IsOpen)
        Assert.Equal("通信ポートを開きました", f.MsgText.Text)
        Assert.Equal("0", f.TextBoxRcvLine.Text)
        Pump(Function() f.ImageText.Text = "")
        Send(f, line, "def" & vbLf)
        Pump(Function() f.MsgText.Text = "受信しました")
        ' Only 'def' shows, so the reconnect dropped the held 'abc'.
        Assert.Equal("def" & vbCrLf, f.ImageText.Text)
    End Sub

    <Fact>
    Sub SettingsMenuShowsTheSettingsAndOkStoresAndReopensWithThem()
        f = StartForm(line.Port, folder)
        Dim shown As String = Nothing
        ' The dialog opens modally; this timer action reads what it shows, changes four settings
        ' and presses OK.
        WhenOpen(Function(d) TypeOf d Is Dialog1,
                 Sub(d)
                     Dim dlg = DirectCast(d, Dialog1)
                     shown = dlg.PortNameCombo.Text & " " & dlg.BaudRateCombo.Text & " " & dlg.TextBoxOutputFolder.Text
                     dlg.BaudRateCombo.Text = "19200"
                     dlg.DataLen7bit.Checked = True
                     dlg.ParityEven.Checked = True
                     dlg.StopBit1.Checked = True
                     dlg.OK_Button.PerformClick()
                 End Sub)
        f.設定ToolStripMenuItem.PerformClick()
        ' The dialog was handed the current port, baud rate and folder.
        Assert.Equal(line.Port & " 9600 " & folder, shown)
        ' OK both updated the status line and reopened the port at 19200 baud.
        Assert.Equal(line.Port & ":19200,7,Even,1", f.StatusLabel.Text)
        Assert.True(f.SerialPort1.IsOpen)
        Assert.Equal(19200, f.SerialPort1.BaudRate)
        ' A fresh paramClass reads the same file, showing the settings were stored and not just
        ' applied.
        Dim stored As New paramClass
        Assert.True(stored.ReadParameter())
        Assert.Equal(IO.Ports.Parity.Even, stored.Parity)

        WhenOpen(Function(d) TypeOf d Is Dialog1,
                 Sub(d)
                     Dim dlg = DirectCast(d, Dialog1)
                     dlg.BaudRateCombo.Text = "2400"
                     ' Cancel must discard the 2400 typed into the dialog.
                     dlg.Cancel_Button.PerformClick()
                 End Sub)
        f.設定ToolStripMenuItem.PerformClick()
        Assert.Equal(line.Port & ":19200,7,Even,1", f.StatusLabel.Text)
        ' The stored baud rate is still 19200, so Cancel wrote nothing.
        Assert.True(stored.ReadParameter())
        Assert.Equal(19200, stored.BaudRate)
    End Sub

    <Fact>
    Sub SettingsFileErrorsStayShownAfterThePortOpens()
        ' A file with only this line lacks PortName, so ReadParameter fails at its first lookup.
        IO.File.WriteAllText(SettingsFile, "BaudRate=fast")
        f = New Form1
        f.Show()
        Assert.StartsWith("設定ファイルを読めません：", f.MsgText.Text)
        IO.File.Delete(SettingsFile)
        ' A directory at the settings path makes WriteParameter fail when the dialog's OK stores
        ' the settings.
        IO.Directory.CreateDirectory(SettingsFile)
        Try
            WhenOpen(Function(d) TypeOf d Is Dialog1,
                     Sub(d)
                         Dim dlg = DirectCast(d, Dialog1)
                         dlg.PortNameCombo.Text = line.Port
                         dlg.OK_Button.PerformClick()
                     End Sub)
            f.設定ToolStripMenuItem.PerformClick()
            Assert.True(f.SerialPort1.IsOpen)
            ' Opening the port afterwards does not replace the write error in MsgText.
            Assert.StartsWith("設定ファイルに書き込めません：", f.MsgText.Text)
        Finally
            ' Removing the directory lets later tests write the settings file again.
            IO.Directory.Delete(SettingsFile)
        End Try
    End Sub

    <Fact>
    Sub VersionMenuShowsTheVersionAndOkCloses()
        f = StartForm(line.Port, folder)
        Dim dialog As Dialog2 = Nothing
        Dim shown As String = Nothing
        WhenOpen(Function(d) TypeOf d Is Dialog2,
                 Sub(d)
                     dialog = DirectCast(d, Dialog2)
                     shown = dialog.LabelVersion.Text
                     dialog.OK_Button.PerformClick()
                 End Sub)
        f.バージョンToolStripMenuItem.PerformClick()
        ' The label shows the same text as Form1's Version.
        Assert.Equal(f.Version, shown)
        ' Pressing OK closes and disposes the version dialog.
        Assert.True(dialog.IsDisposed)
    End Sub

    <Fact>
    Sub ExitClosesTheWindow()
        f = StartForm(line.Port, folder)
        f.終了xToolStripMenuItem.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub
End Class
