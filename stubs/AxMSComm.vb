' Stand-in for the MSComm serial ActiveX control (AxMSCommLib.AxMSComm), which cannot be had here (no
' COM). It opens the serial device that the COM1 variable names (default /dev/ttyS0) as a stream;
' the line settings are the system's (stty). Like the control, it refuses to open a port that is open.
Namespace AxMSCommLib
    Public Class AxMSComm
        Private Reader, Writer As IO.FileStream
        Private ReadOnly Received As New Text.StringBuilder
        Private ReadOnly Latin1 As Text.Encoding = Text.Encoding.GetEncoding(28591)

        Public Property PortOpen As Boolean
            Get
                Return Writer IsNot Nothing
            End Get
            Set(ByVal value As Boolean)
                If value And PortOpen Then Throw New InvalidOperationException("Port already open")
                If value = PortOpen Then Return
                If value Then
                    Dim device = If(Environment.GetEnvironmentVariable("COM1"), "/dev/ttyS0")
                    Reader = New IO.FileStream(device, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                    Writer = New IO.FileStream(device, IO.FileMode.Open, IO.FileAccess.Write, IO.FileShare.ReadWrite)
                    Dim listener As New Threading.Thread(AddressOf Listen)
                    listener.IsBackground = True
                    listener.Start(Reader)
                Else
                    Reader.Close()
                    Writer.Close()
                    Reader = Nothing
                    Writer = Nothing
                End If
            End Set
        End Property

        Public WriteOnly Property Output As String
            Set(ByVal value As String)
                Dim bytes = Latin1.GetBytes(value)
                Writer.Write(bytes, 0, bytes.Length)
                Writer.Flush()
            End Set
        End Property

        ''' <summary>What arrived since the last read.</summary>
        Public ReadOnly Property Input As String
            Get
                SyncLock Received
                    Input = Received.ToString()
                    Received.Clear()
                End SyncLock
            End Get
        End Property

        Private Sub Listen(ByVal stream As Object)
            Dim buffer(1023) As Byte, count As Integer
            Try
                Do
                    count = stream.Read(buffer, 0, buffer.Length)
                    If count = 0 Then Return
                    SyncLock Received
                        Received.Append(Latin1.GetString(buffer, 0, count))
                    End SyncLock
                Loop
            Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is ObjectDisposedException
            End Try
        End Sub
    End Class
End Namespace
