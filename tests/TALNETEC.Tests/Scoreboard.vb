' Form1 behind its licence check, as the tests drive it: a working folder of its own with the
' shipped layout files, SerialPort1 opened on a socat pair and the folders set as Form1_Load sets
' them, stubs/ first on PATH, then Loadboot.
Imports System.Diagnostics
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Scoreboard
    Inherits Form1
    Public ReadOnly Folder As String
    Private ReadOnly _socat As Process
    Private ReadOnly _console As FileStream

    ''' <summary>A new working folder holding the shipped layout files.</summary>
    Public Shared Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "talnetec-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim shipped As String = AppDomain.CurrentDomain.BaseDirectory
        For Each f As String In Directory.GetFiles(shipped, "*.txt").Concat({Path.Combine(shipped, "NoImage.jpg")})
            File.Copy(f, Path.Combine(folder, Path.GetFileName(f)))
        Next
        Return folder
    End Function

    ''' <summary>Sets one element's value of a layout in a layout file of the folder.</summary>
    Public Shared Sub SetValue(folder As String, fileName As String, layout As Integer, element As Integer, value As String)
        Dim lines As String() = File.ReadAllLines(Path.Combine(folder, fileName))
        lines(layout * 163 + element) = value
        File.WriteAllLines(Path.Combine(folder, fileName), lines)
    End Sub

    ''' <summary>Writes a blank JPEG picture of the given size.</summary>
    Public Shared Sub SavePicture(fileName As String, width As Integer, height As Integer)
        Using picture As New Bitmap(width, height)
            picture.Save(fileName, Imaging.ImageFormat.Jpeg)
        End Using
    End Sub

    ''' <summary>The lines of shutdown.log once it holds count of them, or as it stands after five seconds.</summary>
    Public Shared Function ShutdownLog(count As Integer) As String()
        Dim deadline As Date = Date.Now.AddSeconds(5)
        Dim lines As String() = {}
        Do
            If File.Exists("shutdown.log") Then lines = File.ReadAllLines("shutdown.log")
            If lines.Length >= count OrElse deadline <= Date.Now Then Return lines
            Thread.Sleep(50)
        Loop
    End Function

    Public Sub New(Optional folder As String = Nothing)
        Me.Folder = If(folder, NewFolder())
        Environment.CurrentDirectory = Me.Folder
        Dim stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs"))
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(stubs) Then
            Environment.SetEnvironmentVariable("PATH", stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
        End If
        File.Delete("COM3")
        File.Delete("console")
        _socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=COM3 pty,raw,echo=0,link=console") With {.UseShellExecute = False})
        AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf EndConsole
        For i As Integer = 1 To 100
            If File.Exists("COM3") AndAlso File.Exists("console") Then Exit For
            Thread.Sleep(50)
        Next
        SetField("SVILOC", "C:\SVI_1\")
        SetField("USBLOC", "D:\")
        SerialPort1.PortName = "COM3"
        SerialPort1.ReadTimeout = 1000
        SerialPort1.NewLine = vbCr
        SerialPort1.Open()
        _console = New FileStream("console", FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
        Loadboot()
    End Sub

    Public Sub SetField(name As String, value As Object)
        GetType(Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Me, value)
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

    ''' <summary>The console's layout command CF 09 AB elem cmd args.</summary>
    Public Sub Command(elem As Integer, cmd As Integer, ParamArray args As Object())
        Frame(&HCF, {9, &HAB, elem, cmd}.Cast(Of Object).Concat(args).ToArray())
    End Sub

    ''' <summary>Sets layout flag n of the shown layout (console command 131 A).</summary>
    Public Sub SetFlag(n As Integer, value As Integer)
        Command(n, 131, AscW("A"), value)
    End Sub

    ''' <summary>A click on one of the form's controls.</summary>
    Public Sub ClickOn(control As Control)
        InvokeOnClick(control, EventArgs.Empty)
    End Sub

    ''' <summary>Timer1 ticks count times.</summary>
    Public Sub Tick(Optional count As Integer = 1)
        Dim onTick As MethodInfo = GetType(System.Windows.Forms.Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance)
        For i As Integer = 1 To count
            onTick.Invoke(Timer1, {EventArgs.Empty})
        Next
    End Sub

    ''' <summary>What the program sent the console, read until count bytes or a second passes.</summary>
    Public Function Replies(count As Integer) As Byte()
        Dim got As New List(Of Byte)
        Dim buffer(255) As Byte
        Dim deadline As Date = Date.Now.AddSeconds(1)
        Do While got.Count < count
            Dim pending = _console.ReadAsync(buffer, 0, buffer.Length)
            If deadline <= Date.Now OrElse Not pending.Wait(deadline - Date.Now) Then Exit Do
            got.AddRange(buffer.Take(pending.Result))
        Loop
        Return got.ToArray()
    End Function

    ''' <summary>Ends socat, also when the program's End ends the process.</summary>
    Private Sub EndConsole(sender As Object, e As EventArgs)
        If Not _socat.HasExited Then _socat.Kill()
        _socat.WaitForExit()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        MyBase.Dispose(disposing)
        If disposing Then
            _console.Dispose()
            EndConsole(Me, EventArgs.Empty)
            RemoveHandler AppDomain.CurrentDomain.ProcessExit, AddressOf EndConsole
        End If
    End Sub
End Class
