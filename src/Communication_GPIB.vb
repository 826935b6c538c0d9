''' <summary>Management class for communication with impedance analyzer with GPIB</summary>
Public Class Communication_GPIB
    Inherits Communication_Base

#Region "Constructor/Destructor"
    ''' <summary>Initializes this instance</summary>
    Public Sub New()
        MyBase.New()

        GPIBDevice = Nothing
        BoardNumber = 0
        PrimaryAddress = 0
        SecondaryAddress = 0

        GPIBDevice = Nothing
        BoardNumber = 0
        PrimaryAddress = 0
        SecondaryAddress = 0
    End Sub

    ''' <summary>Initializes this instance</summary>
    ''' <param name="InterfaceType">Indicates the interface type</param>
    ''' <param name="TerminatorType">Indicates the terminator type</param>
    ''' <param name="BoardNumber">Indicates the board number</param>
    ''' <param name="PrimaryAddress">Indicates the primary GPIB device address</param>
    ''' <param name="SecondaryAddress">Indicates the secondary GPIB device address</param>
    Public Sub New(ByVal InterfaceType As Integer, ByVal TerminatorType As Integer, ByVal BoardNumber As Integer, ByVal PrimaryAddress As Byte, ByVal SecondaryAddress As Byte)
        MyBase.New(InterfaceType, TerminatorType)

        GPIBDevice = Nothing
        Me.BoardNumber = 0
        Me.PrimaryAddress = 0
        Me.SecondaryAddress = 0

        GPIBDevice = Nothing
        Me.BoardNumber = BoardNumber
        Me.PrimaryAddress = PrimaryAddress
        Me.SecondaryAddress = SecondaryAddress
    End Sub
#End Region

#Region "Protected Property"
    ''' <summary>Gets or sets the GPIB device</summary>
    Protected Property GPIBDevice As NationalInstruments.NI4882.Device
#End Region

#Region "Public Property"
    ''' <summary>Gets or sets the board number</summary>
    Public Property BoardNumber As Integer

    ''' <summary>Gets or sets the primary GPIB device address</summary>
    Public Property PrimaryAddress As Byte

    ''' <summary>Gets or sets the secondary GPIB device address</summary>
    Public Property SecondaryAddress As Byte
#End Region

#Region "Public Method"
    ''' <summary>Sets the parameter</summary>
    ''' <param name="InterfaceType">Indicates the interface type</param>
    ''' <param name="TerminatorType">Indicates the terminator type</param>
    ''' <param name="BoardNumber">Indicates the board number</param>
    ''' <param name="PrimaryAddress">Indicates the primary GPIB device address</param>
    ''' <param name="SecondaryAddress">Indicates the secondary GPIB device address</param>
    Public Overloads Sub SetParameter(ByVal InterfaceType As Integer, ByVal TerminatorType As Integer, ByVal BoardNumber As Integer, ByVal PrimaryAddress As Byte, ByVal SecondaryAddress As Byte)
        Me.InterfaceType = InterfaceType
        Me.TerminatorType = TerminatorType
        Me.BoardNumber = BoardNumber
        Me.PrimaryAddress = PrimaryAddress
        Me.SecondaryAddress = SecondaryAddress
    End Sub

    ''' <summary>Opens the interface port</summary>
    ''' <returns>If the function succeeds, the return value is TRUE. If the function fails, the return value is FALSE.</returns>
    Public Overrides Function Open() As Boolean
        Dim result As Boolean = True

        Try
            ' Creating the Device is the whole open step. If the constructor throws, GPIBDevice is
            ' not replaced and the method returns False.
            GPIBDevice = New NationalInstruments.NI4882.Device(BoardNumber, PrimaryAddress, SecondaryAddress)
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
            ' Calling Close before a successful Open finds GPIBDevice Nothing. The exception is
            ' caught, shown and reported as False.
            GPIBDevice.Dispose()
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
            ' The terminator is appended here, so callers pass the bare command.
            GPIBDevice.Write(Buffer & TerminateString)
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
            ' Any exception from ReadString shows a message and sets StopSendAndReceive.
            ' SendAndReceive then ends with False.
            Buffer = GPIBDevice.ReadString()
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
        ' Buffer must already hold at least Length bytes. Data is copied into it, not allocated
        ' here.
        Dim readBuffer(Length - 1) As Byte
        Dim toRead As Integer = Length
        Dim index As Integer = 0
        Dim readSize As Integer
        Dim i As Integer
        Dim result As Boolean = True

        Try
            Do
                ' One read can return fewer bytes than requested, and LastCount gives the number
                ' actually read. Example: Length 1000 read as 600 then 400 notifies 600, then
                ' 1000, and ends the loop.
                readBuffer = GPIBDevice.ReadByteArray(toRead)
                readSize = GPIBDevice.LastCount

                If readSize = 0 Then
                    StopSendAndReceive = True
                    result = False
                    Exit Do
                End If

                For i = 0 To readSize - 1
                    Buffer(index + i) = readBuffer(i)
                Next

                index += readSize
                toRead -= readSize

                ' The callback receives the cumulative byte count, which suits a progress display.
                ' Its return value is ignored.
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
        Dim result As Boolean = True

        'Changes the timeout value to 10us
        Dim oldTImeout As NationalInstruments.NI4882.TimeoutValue = GPIBDevice.IOTimeout
        ' A 10us timeout makes a read on an idle bus fail almost at once instead of waiting the
        ' normal IOTimeout.
        GPIBDevice.IOTimeout = NationalInstruments.NI4882.TimeoutValue.T10us

        Try
            Do
                ' Bytes are read one at a time until a read returns none or throws.
                GPIBDevice.ReadByteArray(1)
            Loop While GPIBDevice.LastCount <> 0

        Catch ex As Exception
            Dim status As NationalInstruments.NI4882.GpibStatusFlags

            'Checks the status flag
            status = GPIBDevice.GetCurrentStatus()
            ' A status with the timeout flag set, or exactly &H100, counts as the normal end of
            ' draining. Any other value shows the message and returns False.
            If (status And &H4000) = 0 And status <> &H100 Then
                'An error other than timeout occurred
                MessageBox.Show(ex.Message, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                result = False
            End If

        End Try

        'Restores the timeout value
        GPIBDevice.IOTimeout = oldTImeout

        Return result
    End Function
#End Region

End Class
