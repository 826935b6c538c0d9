' STAND-IN for the NI-488.2 .NET library (NationalInstruments.NI4882). This is not the real
' driver and drives no GPIB board: each Device talks to the instrument's stand-in over TCP on this
' machine. The environment settings GPIB_STUB_HOST and GPIB_STUB_PORT name where it listens.
' Only the members that Communication_GPIB calls are here.
Imports System.Net.Sockets

Namespace NationalInstruments.NI4882

    ''' <summary>I/O timeout of a device, as the library's named steps.</summary>
    Public Enum TimeoutValue
        None = 0
        T10us = 1
        T1ms = 4
        T10ms = 6
        T100ms = 8
        T1s = 11
        T10s = 13
    End Enum

    ''' <summary>Status word after the last call.</summary>
    <Flags>
    Public Enum GpibStatusFlags
        None = 0
        IOComplete = &H100
        Timeout = &H4000
        [Error] = &H8000
    End Enum

    ''' <summary>One GPIB device at a board and address.</summary>
    Public Class Device
        Implements IDisposable

        Private ReadOnly client As TcpClient
        Private ReadOnly stream As NetworkStream
        Private status As GpibStatusFlags

        Public Sub New(ByVal boardNumber As Integer, ByVal primaryAddress As Byte, ByVal secondaryAddress As Byte)
            Dim host As String = Environment.GetEnvironmentVariable("GPIB_STUB_HOST")
            Dim port As String = Environment.GetEnvironmentVariable("GPIB_STUB_PORT")
            If String.IsNullOrEmpty(host) OrElse String.IsNullOrEmpty(port) Then
                Throw New InvalidOperationException("No GPIB device: set GPIB_STUB_HOST and GPIB_STUB_PORT.")
            End If
            client = New TcpClient(host, CInt(port))
            stream = client.GetStream()
            IOTimeout = TimeoutValue.T10s
        End Sub

        Public Property IOTimeout As TimeoutValue

        ''' <summary>Bytes moved by the last read or write.</summary>
        Public ReadOnly Property LastCount As Integer

        Public Sub Write(ByVal data As String)
            Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes(data)
            stream.Write(bytes, 0, bytes.Length)
            _LastCount = bytes.Length
            status = GpibStatusFlags.IOComplete
        End Sub

        ''' <summary>Reads up to and including a line feed.</summary>
        Public Function ReadString() As String
            Dim line As New Text.StringBuilder()
            Do
                Dim b As Byte() = ReadByteArray(1)
                line.Append(ChrW(b(0)))
            Loop Until line(line.Length - 1) = vbLf
            _LastCount = line.Length
            Return line.ToString()
        End Function

        ''' <summary>Reads at most count bytes; throws when none arrive within IOTimeout.</summary>
        Public Function ReadByteArray(ByVal count As Integer) As Byte()
            Dim buffer(count - 1) As Byte
            client.ReceiveTimeout = TimeoutMilliseconds()
            Try
                _LastCount = stream.Read(buffer, 0, count)
            Catch ex As IO.IOException
                _LastCount = 0
                status = GpibStatusFlags.Error Or GpibStatusFlags.Timeout Or GpibStatusFlags.IOComplete
                Throw New TimeoutException("GPIB timeout", ex)
            End Try
            status = GpibStatusFlags.IOComplete
            If _LastCount = 0 Then
                status = GpibStatusFlags.Error
                Throw New IO.EndOfStreamException("GPIB device closed")
            End If
            ReDim Preserve buffer(_LastCount - 1)
            Return buffer
        End Function

        Public Function GetCurrentStatus() As GpibStatusFlags
            Return status
        End Function

        Private Function TimeoutMilliseconds() As Integer
            Select Case IOTimeout
                Case TimeoutValue.None : Return 0
                Case TimeoutValue.T10us, TimeoutValue.T1ms : Return 1
                Case TimeoutValue.T10ms : Return 10
                Case TimeoutValue.T100ms : Return 100
                Case TimeoutValue.T1s : Return 1000
                Case Else : Return 10000
            End Select
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            client.Close()
        End Sub

    End Class

End Namespace
