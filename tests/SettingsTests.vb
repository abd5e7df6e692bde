''' <summary>The settings file (paramClass) and the settings dialog (Dialog1).</summary>
Public Class SettingsTests
    Implements IDisposable

    ''' <summary>
    ''' Each test ends by deleting the settings file it wrote, so tests do not see each other's
    ''' values.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(SettingsFile)
    End Sub

    ''' <summary>
    ''' Every field differs from its default, and FolderPath holds non-ASCII text and an '=' to
    ''' check that reading splits only at the first '='.
    ''' </summary>
    Private Shared Function Changed() As paramClass
        Return New paramClass With {.PortName = "/dev/ttyUSB1", .BaudRate = 115200, .DataBits = 7, .Parity = Parity.Odd,
            .StopBits = StopBits.One, .Handshake = Handshake.None, .DtrEnable = True, .RtsEnable = True, .SpaseDisp = True,
            .CodeDisp = True, .AllCodeDisp = True, .Interval = 250, .FolderPath = "/tmp/受信=データ"}
    End Function

    Private Shared Sub AssertSame(expected As paramClass, actual As paramClass)
        ' GetFields returns only the public fields, so FolderPath, a property, is checked
        ' separately below; errMessage is skipped because it is not a setting.
        For Each field In GetType(paramClass).GetFields().Where(Function(x) x.Name <> "errMessage")
            Assert.Equal(field.GetValue(expected), field.GetValue(actual))
        Next
        Assert.Equal(expected.FolderPath, actual.FolderPath)
    End Sub

    <Fact>
    Sub EverySettingSurvivesARestart()
        ' One instance writes and a fresh one reads, as after a restart.
        Assert.True(Changed().WriteParameter())
        Dim read As New paramClass
        Assert.True(read.ReadParameter())
        AssertSame(Changed(), read)
    End Sub

    <Fact>
    Sub SettingsThatCannotBeWrittenOrReadGiveFalseAndTheReason()
        ' A directory where the file should be makes WriteAllLines throw, which WriteParameter
        ' turns into False and a message.
        IO.Directory.CreateDirectory(SettingsFile)
        Try
            Dim p As New paramClass
            Assert.False(p.WriteParameter())
            Assert.StartsWith("設定ファイルに書き込めません：", p.errMessage)
        Finally
            IO.Directory.Delete(SettingsFile)
        End Try
        ' This single line has no PortName key, so reading fails before BaudRate is even parsed.
        IO.File.WriteAllText(SettingsFile, "BaudRate=fast")
        Dim q As New paramClass
        Assert.False(q.ReadParameter())
        Assert.StartsWith("設定ファイルを読めません：", q.errMessage)
    End Sub

    <Fact>
    Sub DialogShowsTheSettingsItIsHandedAndOkWritesThemBack()
        Dim p = Changed()
        ' The dialog edits the paramClass it is handed and lists only the ports given in its ports
        ' field.
        Using dlg As New Dialog1 With {.workParam = p, .ports = {"/dev/ttyS0"}}
            dlg.Show()
            Assert.Equal({"/dev/ttyS0"}, dlg.PortNameCombo.Items.Cast(Of String))
            Assert.Equal("/dev/ttyUSB1 115200 250 /tmp/受信=データ",
                         String.Join(" ", dlg.PortNameCombo.Text, dlg.BaudRateCombo.Text, dlg.IntervalTextBox.Text, dlg.TextBoxOutputFolder.Text))
            Assert.True(dlg.DataLen7bit.Checked AndAlso dlg.ParityOdd.Checked AndAlso dlg.StopBit1.Checked AndAlso dlg.FlowCtrlNone.Checked)
            Assert.True(dlg.DtrEnableTrue.Checked AndAlso dlg.RtsEnableTrue.Checked)
            Assert.True(dlg.AllCodeDsp.Checked AndAlso dlg.CodeDsp.Checked AndAlso dlg.SpaceDsp.Checked)
            ' With all codes shown, the code and space options are checked but disabled.
            Assert.False(dlg.CodeDsp.Enabled OrElse dlg.SpaceDsp.Enabled)
            Assert.Equal("空白を<20>で表示", dlg.SpaceDsp.Text)
            dlg.OK_Button.PerformClick()
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        ' OK writes the shown values back into p unchanged.
        AssertSame(Changed(), p)
    End Sub

    <Fact>
    Sub OkWithABaudRateThatIsNotANumberSaysSoAndChangesNothing()
        Dim p = Changed()
        Using dlg As New Dialog1 With {.workParam = p, .ports = {}}
            dlg.Show()
            dlg.PortNameCombo.Text = "/dev/ttyS9"
            ' A baud rate that is not a number must be refused on OK.
            dlg.BaudRateCombo.Text = "fast"
            Dim caption As String = Nothing
            WhenOpen(Function(d) d.GetType().Name = "MessageBoxForm",
                     Sub(d)
                         caption = d.Text
                         ' The error message box carries the dialog's title; answering it returns
                         ' to the dialog.
                         d.DialogResult = DialogResult.OK
                     End Sub)
            dlg.OK_Button.PerformClick()
            Assert.Equal(dlg.Text, caption)
            Assert.True(dlg.Visible)
        End Using
        ' p is unchanged even though the port name was edited, so nothing is written back when OK
        ' is refused.
        AssertSame(Changed(), p)
    End Sub

    <Fact>
    Sub DroppingAFolderOrAFileOnTheDialogSetsTheFolder()
        Dim file = IO.Path.GetTempFileName()
        Using dlg As New Dialog1 With {.workParam = New paramClass, .ports = {}}
            dlg.Show()
            Dim drop = Sub(name As String, paths As Object)
                           ' OnDragEnter and OnDragDrop are protected, so reflection raises the
                           ' events as a real drop would.
                           Dim args As New DragEventArgs(New DataObject(DataFormats.FileDrop, paths), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
                           GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dlg, {args})
                           If name = "OnDragEnter" Then Assert.Equal(DragDropEffects.Copy, args.Effect)
                       End Sub
            drop("OnDragEnter", {file})
            drop("OnDragDrop", {IO.Path.GetTempPath()})
            ' A dropped folder is used as it is, a dropped file gives its directory, and a path
            ' that does not exist is ignored.
            Assert.Equal(IO.Path.GetTempPath(), dlg.TextBoxOutputFolder.Text)
            drop("OnDragDrop", {file})
            Assert.Equal(IO.Path.GetDirectoryName(file), dlg.TextBoxOutputFolder.Text)
            drop("OnDragDrop", {file & "-gone"})
            Assert.Equal(IO.Path.GetDirectoryName(file), dlg.TextBoxOutputFolder.Text)
        End Using
        IO.File.Delete(file)
    End Sub
End Class
