<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A serial line for one test: socat's pty pair, the program's end as Port, and the instrument's
''' end opened as Instrument. Needs the stand-in for the modem lines preloaded (stubs/start test).
''' </summary>
Friend Class SerialLine
    Implements IDisposable
    Private ReadOnly socat As Process
    Private ReadOnly dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "rcvcsv2-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Port As String = dir & "/port"
    Public ReadOnly Instrument As New IO.Ports.SerialPort(dir & "/instrument") With {.ReadTimeout = 3000}

    Sub New()
        IO.Directory.CreateDirectory(dir)
        socat = Process.Start("socat", "pty,raw,echo=0,link=" & Port & " pty,raw,echo=0,link=" & Instrument.PortName)
        Pump(Function() IO.File.Exists(Port) AndAlso IO.File.Exists(Instrument.PortName))
        Instrument.Open()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Instrument.Dispose()
        socat.Kill()
        socat.WaitForExit()
        IO.Directory.Delete(dir, True)
    End Sub
End Class

Friend Module Harness
    Public ReadOnly SettingsFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RcvCsv2.ini")
    Public ReadOnly Sjis As Text.Encoding = Text.Encoding.GetEncoding("shift-jis")

    ''' <summary>Stores the settings and opens the main window as the program starts it.</summary>
    Function StartForm(port As String, folder As String) As Form1
        Dim p As New paramClass With {.PortName = port, .FolderPath = folder}
        Assert.True(p.WriteParameter())
        Dim f As New Form1
        f.Show()
        Return f
    End Function

    ''' <summary>Runs the window's messages (and its timer) until the condition holds.</summary>
    Sub Pump(condition As Func(Of Boolean), Optional seconds As Double = 5)
        Dim sw = Stopwatch.StartNew()
        While Not condition() AndAlso sw.Elapsed.TotalSeconds < seconds
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(condition(), "timed out")
    End Sub

    ''' <summary>The instrument sends the text; once the bytes wait at the program's port, the
    ''' driver's DataReceived is raised as stubs/Launcher does.</summary>
    Sub Send(f As Form1, line As SerialLine, text As String)
        Dim bytes = Sjis.GetBytes(text)
        line.Instrument.Write(bytes, 0, bytes.Length)
        Pump(Function() f.SerialPort1.BytesToRead >= bytes.Length)
        Launcher.Launcher.RaiseDataReceived(f.SerialPort1)
    End Sub

    ''' <summary>Once a modal window that matches opens, runs the action on it (which must close it).</summary>
    Sub WhenOpen(match As Func(Of Form, Boolean), action As Action(Of Form))
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim d = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso match(x))
                               If d Is Nothing Then Return
                               t.Dispose()
                               action(d)
                           End Sub
        t.Start()
    End Sub
End Module
