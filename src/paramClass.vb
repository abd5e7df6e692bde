''' <summary>
''' 通信・表示・保存先の設定。プログラムと同じフォルダの設定ファイル (RcvCsv2.ini) に
''' 「名前=値」の行で保存する。ファイルが無いときは初期値のまま。
''' </summary>
Public Class paramClass
    ''' <summary>
    ''' Defaults stay in force when the settings file is absent: COM1 at 9600 baud, 8 data bits, no
    ''' parity, two stop bits and RTS handshake.
    ''' </summary>
    Public PortName As String = "COM1"
    Public BaudRate As Integer = 9600
    Public DataBits As Integer = 8
    Public Parity As IO.Ports.Parity = IO.Ports.Parity.None
    Public StopBits As IO.Ports.StopBits = IO.Ports.StopBits.Two
    Public Handshake As IO.Ports.Handshake = IO.Ports.Handshake.RequestToSend
    Public DtrEnable As Boolean = False
    Public RtsEnable As Boolean = False
    Public SpaseDisp As Boolean = False
    Public CodeDisp As Boolean = False
    Public AllCodeDisp As Boolean = False
    Public Interval As Integer = 100
    Public Property FolderPath As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    ''' <summary>
    ''' Holds the reason for the last failed read or write; a later success does not clear it.
    ''' </summary>
    Public errMessage As String = ""

    ''' <summary>
    ''' Resolved against the program's base directory, so every instance reads and writes the same
    ''' single file.
    ''' </summary>
    Private ReadOnly strFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RcvCsv2.ini")

    ''' <summary>
    ''' 設定ファイルの読み込み。読めなかったときは False を返し、errMessage に理由を入れる
    ''' </summary>
    Public Function ReadParameter() As Boolean
        ' A missing file counts as success and leaves every field at its default.
        If Not IO.File.Exists(strFile) Then Return True
        Try
            ' Splitting with a limit of 2 keeps any later '=' in the value, so
            ' 'FolderPath=/tmp/受信=データ' gives key FolderPath and value '/tmp/受信=データ'; a line
            ' without '=' or a repeated key throws here and lands in the Catch.
            Dim d As Dictionary(Of String, String) = IO.File.ReadAllLines(strFile).Select(Function(l) l.Split({"="c}, 2)).ToDictionary(Function(a) a(0), Function(a) a(1))
            ' Each missing key or unparsable value throws; fields assigned before that line keep
            ' their new values while the rest stay as they were.
            PortName = d("PortName")
            BaudRate = CInt(d("BaudRate"))
            DataBits = CInt(d("DataBits"))
            Parity = [Enum].Parse(GetType(IO.Ports.Parity), d("Parity"))
            StopBits = [Enum].Parse(GetType(IO.Ports.StopBits), d("StopBits"))
            Handshake = [Enum].Parse(GetType(IO.Ports.Handshake), d("Handshake"))
            DtrEnable = CBool(d("DtrEnable"))
            RtsEnable = CBool(d("RtsEnable"))
            SpaseDisp = CBool(d("SpaseDisp"))
            CodeDisp = CBool(d("CodeDisp"))
            AllCodeDisp = CBool(d("AllCodeDisp"))
            Interval = CInt(d("Interval"))
            FolderPath = d("FolderPath")
            Return True
        Catch ex As Exception
            errMessage = "設定ファイルを読めません：" & ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 設定ファイルへの書き込み。書けなかったときは False を返し、errMessage に理由を入れる
    ''' </summary>
    Public Function WriteParameter() As Boolean
        Try
            ' Booleans and enums are written as their names (True, Two, RequestToSend), which
            ' CBool and Enum.Parse read back; errMessage is not stored.
            IO.File.WriteAllLines(strFile, {
                "PortName=" & PortName,
                "BaudRate=" & BaudRate,
                "DataBits=" & DataBits,
                "Parity=" & Parity.ToString,
                "StopBits=" & StopBits.ToString,
                "Handshake=" & Handshake.ToString,
                "DtrEnable=" & DtrEnable,
                "RtsEnable=" & RtsEnable,
                "SpaseDisp=" & SpaseDisp,
                "CodeDisp=" & CodeDisp,
                "AllCodeDisp=" & AllCodeDisp,
                "Interval=" & Interval,
                "FolderPath=" & FolderPath})
            Return True
        Catch ex As Exception
            errMessage = "設定ファイルに書き込めません：" & ex.Message
            Return False
        End Try
    End Function
End Class
