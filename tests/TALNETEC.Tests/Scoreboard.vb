' Form1 behind its licence check, as the tests drive it: a working folder of its own with the
' shipped layout files, SerialPort1 opened on a socat pair as Form1_Load sets it, then Loadboot.
Imports System.Diagnostics
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Scoreboard
    Inherits Form1
    Public ReadOnly Folder As String
    Private ReadOnly _socat As Process
    Private ReadOnly _console As FileStream

    ''' <summary>Opens the port in folder (a new copy of the shipped files when Nothing).</summary>
    Public Sub New(Optional folder As String = Nothing)
        If folder Is Nothing Then
            folder = Path.Combine(Path.GetTempPath(), "talnetec-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(folder)
            Dim shipped As String = AppDomain.CurrentDomain.BaseDirectory
            For Each f As String In Directory.GetFiles(shipped, "*.txt").Concat({Path.Combine(shipped, "NoImage.jpg")})
                File.Copy(f, Path.Combine(folder, Path.GetFileName(f)))
            Next
        End If
        Me.Folder = folder
        Environment.CurrentDirectory = folder
        File.Delete("COM3")
        File.Delete("console")
        _socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=COM3 pty,raw,echo=0,link=console") With {.UseShellExecute = False, .WorkingDirectory = folder})
        For i As Integer = 1 To 100
            If File.Exists("COM3") AndAlso File.Exists("console") Then Exit For
            Thread.Sleep(50)
        Next
        SerialPort1.PortName = "COM3"
        SerialPort1.ReadTimeout = 1000
        SerialPort1.NewLine = vbCr
        SerialPort1.Open()
        _console = New FileStream("console", FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
        Loadboot()
    End Sub

    ''' <summary>Form1_Load, the licence check, is not raised.</summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
    End Sub

    ''' <summary>The console sends bytes, then DoUpdate runs as DataReceived has it invoked.</summary>
    Public Sub Receive(ParamArray bytes As Integer())
        _console.Write(bytes.Select(Function(b) CByte(b)).ToArray(), 0, bytes.Length)
        _console.Flush()
        DoUpdate(Me, EventArgs.Empty)
    End Sub

    ''' <summary>A frame 7F 1D len 90 40 80 addr payload CR; a payload that ends in CR ends the frame.</summary>
    Public Sub Frame(addr As Integer, ParamArray payload As Object())
        Dim bytes As New List(Of Integer) From {&H7F, &H1D, payload.Length + 7, &H90, &H40, &H80, addr}
        For Each p As Object In payload
            If TypeOf p Is String Then bytes.AddRange(CStr(p).Select(Function(c) AscW(c))) Else bytes.Add(CInt(p))
        Next
        If bytes.Last() <> 13 Then bytes.Add(13)
        Receive(bytes.ToArray())
    End Sub

    ''' <summary>What the program sent the console, read until count bytes or a second passes.</summary>
    Public Function Replies(count As Integer) As Byte()
        Dim got As New List(Of Byte)
        Dim buffer(255) As Byte
        Dim deadline As Date = Date.Now.AddSeconds(1)
        Do While got.Count < count
            Dim pending = _console.ReadAsync(buffer, 0, buffer.Length)
            If Not pending.Wait(deadline - Date.Now) Then Exit Do
            got.AddRange(buffer.Take(pending.Result))
        Loop
        Return got.ToArray()
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        MyBase.Dispose(disposing)
        If disposing Then
            _console.Dispose()
            If Not _socat.HasExited Then _socat.Kill()
            _socat.WaitForExit()
        End If
    End Sub
End Class
