Imports System.Text
Imports System.Net.Sockets
''' <summary>Management class for communication with impedance analyzer with LAN</summary>
Public Class Communication_LAN
    Inherits Communication_Base

#Region "Constructor/Destructor"
    ''' <summary>Initializes this instance</summary>
    Public Sub New()
        MyBase.New()
        TcpClient = Nothing
        IPAddress = Nothing
        PortNumber = 0

        TcpClient = Nothing
        IPAddress = Nothing
        PortNumber = 0
    End Sub

    ''' <summary>Initializes this instance</summary>
    ''' <param name="InterfaceType">Indicates the interface type</param>
    ''' <param name="TerminatorType">Indicates the terminator type</param>
    ''' <param name="IPAddress">Indicates the IP address</param>
    ''' <param name="PortNumber">Indicates the port number</param>
    Public Sub New(ByVal InterfaceType As Integer, ByVal TerminatorType As Integer, ByVal IPAddress As System.Net.IPAddress, ByVal PortNumber As Integer)
        MyBase.New(InterfaceType, TerminatorType)
        TcpClient = Nothing
        Me.IPAddress = Nothing
        Me.PortNumber = 0

        TcpClient = Nothing
        Me.IPAddress = IPAddress
        Me.PortNumber = PortNumber
    End Sub
#End Region

#Region "Protected Property"
    ''' <summary>Gets or sets the TCP/IP client</summary>
    Protected Property TcpClient As TcpClient
#End Region

#Region "Public Property"
    ''' <summary>Gets or sets the IP address</summary>
    Public Property IPAddress As System.Net.IPAddress

    ''' <summary>Gets or sets the port number</summary>
    Public Property PortNumber As Integer
#End Region

#Region "Public Method"
    ''' <summary>Sets the parameter</summary>
    ''' <param name="InterfaceType">Indicates the interface type</param>
    ''' <param name="TerminatorType">Indicates the terminator type</param>
    ''' <param name="IPAddress">Indicates the IP address</param>
    ''' <param name="PortNumber">Indicates the port number</param>
    Public Overloads Sub SetParameter(ByVal InterfaceType As Integer, ByVal TerminatorType As Integer, ByVal IPAddress As System.Net.IPAddress, ByVal PortNumber As Integer)
        Me.InterfaceType = InterfaceType
        Me.TerminatorType = TerminatorType
        Me.IPAddress = IPAddress
        Me.PortNumber = PortNumber
    End Sub

    ''' <summary>Opens the interface port</summary>
    ''' <returns>If the function succeeds, the return value is TRUE. If the function fails, the return value is FALSE.</returns>
    Public Overrides Function Open() As Boolean
        Dim result As Boolean = True

        Try
            'A send operation that does not complete within 1000ms throws a SocketException
            If TcpClient IsNot Nothing Then
                TcpClient.Close()
            End If
            TcpClient = New TcpClient()
            ' Disables Nagle coalescing so short command strings go out immediately instead of
            ' waiting to be batched.
            TcpClient.NoDelay = True
            TcpClient.SendTimeout = 1000
            TcpClient.ReceiveBufferSize = 65536
            ' No ReceiveTimeout is set, so the blocking Read in the binary Receive waits until
            ' data arrives or the connection closes.
            TcpClient.Connect(IPAddress, PortNumber)
            result = True

        Catch ex As Exception
            If TcpClient IsNot Nothing Then
                TcpClient.Close()
            End If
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
            ' Close releases the client even when already disconnected. Calling this before Open
            ' finds TcpClient Nothing, which is caught and reported as False.
            TcpClient.Close()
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
        Dim WriteBuffer As Byte()
        Dim result As Boolean = True

        Try
            If TcpClient.Connected = True Then
                ' Encoding.Default is the system ANSI code page. Commands and replies must fit it,
                ' and both directions use the same encoding.
                WriteBuffer = Encoding.Default.GetBytes(Buffer & TerminateString)
                TcpClient.GetStream().Write(WriteBuffer, 0, WriteBuffer.Length)
                result = True
            Else
                ' A dropped connection sets StopSendAndReceive and returns False without showing a
                ' message.
                StopSendAndReceive = True
                result = False
            End If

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
        Dim readBuffer As Byte() = New Byte(65536) {}
        Dim readSize As Integer
        Dim result As Boolean = True

        Try
            Buffer = ""
            If TcpClient.Connected = True Then
                ' Checking DataAvailable first keeps this call from blocking. With nothing pending
                ' it returns True and an empty Buffer, which SendAndReceive treats as keep
                ' waiting.
                If TcpClient.GetStream().DataAvailable = True Then
                    readSize = TcpClient.GetStream().Read(readBuffer, 0, readBuffer.Length)
                    Buffer = Encoding.Default.GetString(readBuffer, 0, readSize)
                End If
                result = True
            Else
                StopSendAndReceive = True
                result = False
            End If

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
                If TcpClient.Connected = True Then
                    ' Read returns whatever has arrived, up to toRead, and writes straight into
                    ' Buffer at index. Buffer must already have room for Length bytes.
                    readSize = TcpClient.GetStream().Read(Buffer, index, toRead)
                    If readSize = 0 AndAlso toRead > 0 Then
                        StopSendAndReceive = True
                        result = False
                        Exit Try
                    End If
                Else
                    StopSendAndReceive = True
                    result = False
                    ' Exit Try skips the Catch, so a lost connection returns False without a
                    ' message.
                    Exit Try
                End If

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

        Try
            ' Drains only bytes already received. Data arriving after DataAvailable turns False
            ' stays for the next read.
            While TcpClient.GetStream().DataAvailable = True
                ' A zero-byte read means the peer closed the connection, so draining stops.
                If TcpClient.GetStream().Read(readBuffer, 0, 1) = 0 Then
                    Exit While
                End If
            End While

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            result = False
        End Try

        Return result
    End Function
#End Region

End Class
