' Stand-in for System.IO.Ports.SerialPort: Mono's own cannot open a pseudo-terminal and never
' raises DataReceived. PortName names a file (the console's pseudo-terminal, e.g. the socat link
' COM3 in the working folder); what arrives is queued by a reader thread and DataReceived is
' raised from the thread pool, as the real port does. Line settings are kept but not applied.
Imports System.Collections.Concurrent
Imports System.ComponentModel
Imports System.Threading

Namespace Global.System.IO.Ports

    Public Class SerialDataReceivedEventArgs
        Inherits EventArgs
        Public ReadOnly Property EventType As SerialData

        Friend Sub New(eventType As SerialData)
            Me.EventType = eventType
        End Sub
    End Class

    Public Class SerialPort
        Inherits Component
        Private ReadOnly _received As New BlockingCollection(Of Byte)
        Private _input As FileStream
        Private _output As FileStream

        Public Property PortName As String = "COM1"
        Public Property BaudRate As Integer = 9600
        Public Property Parity As Parity = Parity.None
        Public Property DataBits As Integer = 8
        Public Property StopBits As StopBits = StopBits.One
        Public Property Handshake As Handshake = Handshake.None
        Public Property RtsEnable As Boolean
        Public Property ParityReplace As Byte = 63
        Public Property ReceivedBytesThreshold As Integer = 1
        Public Property NewLine As String = vbLf
        Public Property ReadTimeout As Integer = -1

        Public Event DataReceived(sender As Object, e As SerialDataReceivedEventArgs)

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return _input IsNot Nothing
            End Get
        End Property

        Public Sub Open()
            If IsOpen Then Throw New InvalidOperationException("The port is already open.")
            _output = New FileStream(PortName, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
            _input = New FileStream(PortName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
            Dim reader As New Thread(AddressOf ReadLoop) With {.IsBackground = True}
            reader.Start()
        End Sub

        Private Sub ReadLoop()
            Dim buffer(255) As Byte
            Try
                Do
                    Dim count As Integer = _input.Read(buffer, 0, buffer.Length)
                    If count <= 0 Then Exit Do
                    For i As Integer = 0 To count - 1
                        _received.Add(buffer(i))
                    Next
                    ThreadPool.QueueUserWorkItem(AddressOf RaiseReceived)
                Loop
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is ObjectDisposedException
            End Try
        End Sub

        Private Sub RaiseReceived(state As Object)
            If _received.Count >= ReceivedBytesThreshold Then
                RaiseEvent DataReceived(Me, New SerialDataReceivedEventArgs(SerialData.Chars))
            End If
        End Sub

        ''' <summary>Waits ReadTimeout ms (-1: for ever) for the next byte.</summary>
        Public Function ReadByte() As Integer
            Dim value As Byte
            If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
            If Not _received.TryTake(value, ReadTimeout) Then Throw New TimeoutException("The operation has timed out.")
            Return value
        End Function

        ''' <summary>Sends the text and NewLine, one byte a character (Latin-1).</summary>
        Public Sub WriteLine(text As String)
            If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
            Dim bytes As Byte() = Global.System.Text.Encoding.GetEncoding(28591).GetBytes(text & NewLine)
            _output.Write(bytes, 0, bytes.Length)
            _output.Flush()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso IsOpen Then
                _input.Dispose()
                _output.Dispose()
                _input = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
