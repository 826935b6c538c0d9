Imports System.IO.Ports
''' <summary>Management class for communication with impedance analyzer with RS232C</summary>
Public Class Communication_Serial
    Inherits Communication_Base

#Region "Constructor/Destructor"
    ''' <summary>Initializes this instance</summary>
    Public Sub New()
        MyBase.New()

        SerialPort = Nothing
        PortName = ""
        Speed = 0

        SerialPort = Nothing
        PortName = ""
        Speed = 0
    End Sub

    ''' <summary>Initializes this instance</summary>
    ''' <param name="InterfaceType">Indicates the interface type</param>
    ''' <param name="TerminatorType">Indicates the terminator type</param>
    ''' <param name="PortName">Indicates the port name</param>
    ''' <param name="Speed">Indicates the baud rate</param>
    Public Sub New(ByVal InterfaceType As Integer, ByVal TerminatorType As Integer, ByVal PortName As String, ByVal Speed As Integer)
        MyBase.New(InterfaceType, TerminatorType)

        SerialPort = Nothing
        Me.PortName = ""
        Me.Speed = 0

        SerialPort = Nothing
        Me.PortName = PortName
        Me.Speed = Speed
    End Sub
#End Region

#Region "Protected Property"
    ''' <summary>Gets or sets the serial port</summary>
    Protected Property SerialPort As SerialPort
#End Region

#Region "Public Property"
    ''' <summary>Gets or sets the port name</summary>
    Public Property PortName As String

    ''' <summary>Gets or sets the baud rate</summary>
    Public Property Speed As Integer
#End Region

#Region "Public Method"
    ''' <summary>Sets the parameter</summary>
    ''' <param name="InterfaceType">Indicates the interface type</param>
    ''' <param name="TerminatorType">Indicates the terminator type</param>
    ''' <param name="PortName">Indicates the port name</param>
    ''' <param name="Speed">Indicates the baud rate</param>
    Public Overloads Sub SetParameter(ByVal InterfaceType As Integer, ByVal TerminatorType As Integer, ByVal PortName As String, ByVal Speed As Integer)
        Me.InterfaceType = InterfaceType
        Me.TerminatorType = TerminatorType
        Me.PortName = PortName
        Me.Speed = Speed
    End Sub

    ''' <summary>Opens the interface port</summary>
    ''' <returns>If the function succeeds, the return value is TRUE. If the function fails, the return value is FALSE.</returns>
    Public Overrides Function Open() As Boolean
        Dim result As Boolean = True

        Try
            'A send operation that does not complete within 1000ms throws a TimeoutException
            SerialPort = New SerialPort()
            ' Only port name, rate and RTS are set. Data bits, parity, stop bits and handshake
            ' keep the SerialPort defaults, so the instrument must be configured to match.
            SerialPort.PortName = PortName
            SerialPort.BaudRate = Speed
            SerialPort.RtsEnable = True
            SerialPort.WriteTimeout = 1000
            ' Buffer size must be set before Open, because SerialPort rejects the change once the
            ' port is open.
            SerialPort.ReadBufferSize = 65536
            SerialPort.Open()
            ' Both buffers are cleared right after opening so nothing from before this session is
            ' sent or parsed as a reply.
            SerialPort.DiscardOutBuffer()
            SerialPort.DiscardInBuffer()
            result = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            result = False
        End Try

        Return result
    End Function

    ''' <summary>Closes the interface port</summary>
    ''' <returns>If the function succeeds, the return value is TRUE. If the function fails, the return value is FALSE.</returns>
    Public Overrides Function Close() As Boolean
        Dim result As Boolean = True

        Try
            If SerialPort.IsOpen = True Then
                SerialPort.Close()
            End If
            result = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            result = False
        End Try

        Return result
    End Function

    ''' <summary>Sends command</summary>
    ''' <param name="Buffer">Buffer the command</param>
    ''' <returns>If the function succeeds, the return value is TRUE. If the function fails, the return value is FALSE.</returns>
    Public Overrides Function Send(ByVal Buffer As String) As Boolean
        Dim result As Boolean = True

        Try
            ' Write encodes with SerialPort.Encoding, which is ASCII by default, so characters
            ' outside ASCII are not sent as typed.
            SerialPort.Write(Buffer & TerminateString)
            result = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            StopSendAndReceive = True
            result = False
        End Try

        Return result
    End Function

    ''' <summary>Receives command</summary>
    ''' <param name="Buffer">Contains the received buffer</param>
    ''' <returns>If the function succeeds, the return value is TRUE. If the function fails, the return value is FALSE.</returns>
    Public Overrides Function Receive(ByRef Buffer As String) As Boolean
        Dim result As Boolean = True

        Try
            Buffer = ""
            ' ReadExisting does not block and returns an empty string when nothing is buffered,
            ' which SendAndReceive treats as keep waiting.
            Buffer = SerialPort.ReadExisting()
            result = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            StopSendAndReceive = True
            result = False
        End Try

        Return result
    End Function

    ''' <summary>Receives command</summary>
    ''' <param name="Buffer">Contains the received buffer</param>
    ''' <param name="Length">Indicates the read length</param>
    ''' <returns>If the function succeeds, the return value is TRUE. If the function fails, the return value is FALSE.</returns>
    Public Overrides Function Receive(ByRef Buffer As Byte(), ByVal Length As Integer) As Boolean
        Dim toRead As Integer = Length
        Dim index As Integer = 0
        Dim readSize As Integer
        Dim result As Boolean = True

        Try
            Do
                ' Read blocks until at least one byte is available and may return fewer than
                ' toRead. Buffer must already hold Length bytes. Example: Length 512 read as 200
                ' then 312 notifies 200, then 512.
                readSize = SerialPort.Read(Buffer, index, toRead)
                index += readSize
                toRead -= readSize

                If ReceiveNotify IsNot Nothing Then
                    ReceiveNotify.Execute(index)
                End If
            Loop While index <> Length

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            StopSendAndReceive = True
            result = False
        End Try

        Return result
    End Function

    ''' <summary>Synchronously reads available data for analysis from the interface device until all the data is read or the end condition is reached</summary>
    ''' <returns>If the function succeeds, the return value is TRUE. If the function fails, the return value is FALSE.</returns>
    Public Overrides Function DiscardReceive() As Boolean
        Dim readBuffer As Byte() = New Byte(1) {}
        Dim result As Boolean = True
        Dim oldReadTimeout As Integer

        'Changes the timeout value to 1ms
        oldReadTimeout = SerialPort.ReadTimeout
        ' A 1 ms read timeout turns "no more data" into a TimeoutException almost at once.
        SerialPort.ReadTimeout = 1

        Try
            ' Reads one byte at a time. The loop normally ends by TimeoutException, which the next
            ' Catch treats as success.
            While SerialPort.Read(readBuffer, 0, 1) <> 0
            End While
        Catch ex As TimeoutException
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            result = False
        End Try

        'Restores the timeout value
        SerialPort.ReadTimeout = oldReadTimeout

        Return result
    End Function
#End Region

End Class
