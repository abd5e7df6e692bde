''' <summary>
''' Stand-in for the serial driver's events. Mono's SerialPort never raises DataReceived, so this
''' starts RcvCsv2 through its own entry point and, while Form1's port is open and has bytes
''' waiting, raises the port's DataReceived from a background thread, as the Windows driver does.
''' </summary>
Public Module Launcher

    <STAThread()>
    Sub Main()
        Dim driver As New Threading.Thread(AddressOf RaiseEvents) With {.IsBackground = True}
        driver.Start()
        GetType(RcvCsv2.Form1).Assembly.EntryPoint.Invoke(Nothing, Nothing)
    End Sub

    Private Sub RaiseEvents()
        Do
            Threading.Thread.Sleep(10)
            Try
                For Each f As RcvCsv2.Form1 In Application.OpenForms.OfType(Of RcvCsv2.Form1)().ToArray()
                    RaiseDataReceived(f.SerialPort1)
                Next
            Catch ex As Exception
                ' The port may be closed or reopened by the program at any moment: try again.
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Raises DataReceived on the calling thread when the port is open and has bytes waiting.
    ''' </summary>
    Public Sub RaiseDataReceived(port As IO.Ports.SerialPort)
        If port.IsOpen AndAlso port.BytesToRead > 0 Then
            Const flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            Dim argsType As Type = GetType(IO.Ports.SerialDataReceivedEventArgs)
            Dim args As Object = Activator.CreateInstance(argsType, flags, Nothing, {IO.Ports.SerialData.Chars}, Nothing)
            GetType(IO.Ports.SerialPort).GetMethod("OnDataReceived", flags, Nothing, {argsType}, Nothing).Invoke(port, {args})
        End If
    End Sub
End Module
