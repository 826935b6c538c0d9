''' <summary>
''' Wraps an optional callback so callers can raise a notification without checking for one
''' themselves.
''' </summary>
Public Class CommunicationDelegate
#Region "Constructor"
    Public Sub New()
        NotifyFunction = Nothing
        NotifyFunction = Nothing
    End Sub

    Public Sub New(ByVal NotifyFunction As DelegateFunction)
        Me.NotifyFunction = Nothing
        Me.NotifyFunction = NotifyFunction
    End Sub
#End Region

#Region "Public Method"
    ''' <summary>
    ''' Callbacks take an Integer and return a Boolean. The binary receives pass in Data the running
    ''' count of bytes received so far.
    ''' </summary>
    Public Delegate Function DelegateFunction(ByVal Data As Integer) As Boolean

    ''' <summary>
    ''' Runs the callback if one is set and returns False when none is set. The receive loops ignore
    ''' the result.
    ''' </summary>
    Public Function Execute(ByVal Data As Integer) As Boolean
        If Not NotifyFunction Is Nothing Then
            Return NotifyFunction(Data)
        End If

        Return False
    End Function
#End Region

#Region "Public Property"
    Public Property NotifyFunction As DelegateFunction
#End Region

End Class
''' <summary>Base class for communication with impedance analyzer</summary>
Public MustInherit Class Communication_Base
#Region "Constructor/Destructor"
    ''' <summary>Initializes this instance</summary>
    Public Sub New()
        InterfaceType = INTERFACE_TYPE.RS232C
        TerminatorType = TERMINATOR_TYPE.CRLF
        ReceiveNotify = Nothing

        StopSendAndReceive = False
        TerminateString = ""

        InterfaceType = INTERFACE_TYPE.RS232C
        TerminatorType = TERMINATOR_TYPE.CRLF
        ReceiveNotify = Nothing

        StopSendAndReceive = False
        ' TerminateString is derived from TerminatorType, so it must be computed after
        ' TerminatorType is assigned.
        TerminateString = GetTerminateString(TerminatorType)
    End Sub

    ''' <summary>Initializes this instance</summary>
    ''' <param name="InterfaceType">Indicates the interface type</param>
    ''' <param name="TerminatorType">Indicates the terminator type</param>
    Public Sub New(ByVal InterfaceType As Integer, ByVal TerminatorType As Integer, Optional ByVal ReceiveNotify As CommunicationDelegate = Nothing)
        Me.InterfaceType = INTERFACE_TYPE.RS232C
        Me.TerminatorType = TERMINATOR_TYPE.CRLF
        Me.ReceiveNotify = Nothing

        StopSendAndReceive = False
        TerminateString = ""

        Me.InterfaceType = InterfaceType
        Me.TerminatorType = TerminatorType
        Me.ReceiveNotify = ReceiveNotify

        StopSendAndReceive = False
        ' Derived from the argument just stored, so the sent terminator matches TerminatorType.
        TerminateString = GetTerminateString(TerminatorType)
    End Sub
#End Region

#Region "Public Enumerations"
    ''' <summary>Indicates the interface type.</summary>
    Public Enum INTERFACE_TYPE
        RS232C
        GPIB
        USB
        LAN
    End Enum
#End Region

#Region "Public Read-Only Constants"
    ''' <summary>Indicates the terminator type.</summary>
    Public Enum TERMINATOR_TYPE
        CRLF
        CR
        LF
        ANY
    End Enum
#End Region

#Region "Public Property"
    ''' <summary>Gets or sets the interface type</summary>
    Public Property InterfaceType As Integer

    ''' <summary>Gets or sets the terminator type</summary>
    Public Property TerminatorType As Integer

    ''' <summary>Gets or sets the function is called when "READ" finished</summary>
    Public Property ReceiveNotify As CommunicationDelegate

    ''' <summary>Gets or sets to stop send/receive</summary>
    Public Property StopSendAndReceive As Boolean

    ''' <summary>Gets or sets the terminate string</summary>
    Public Property TerminateString As String
#End Region

#Region "Public Method"
    ''' <summary>Sets the parameter</summary>
    ''' <param name="InterfaceType">Indicates the interface type</param>
    ''' <param name="TerminatorType">Indicates the terminator type</param>
    Public Sub SetParameter(ByVal InterfaceType As Integer, ByVal TerminatorType As Integer)
        Me.InterfaceType = InterfaceType
        Me.TerminatorType = TerminatorType
        ' TerminateString is refreshed only here and in the constructors. Assigning TerminatorType
        ' directly leaves the old string in place.
        TerminateString = GetTerminateString(TerminatorType)
    End Sub

    ''' <summary>Gets the terminate string</summary>
    ''' <param name="TerminatorType">Indicate the terminator type</param>
    ''' <returns>Terminate string</returns>
    Public Function GetTerminateString(ByVal TerminatorType As Integer) As String
        Dim terminator As String

        ' ANY and any unknown value send CRLF. ANY only widens what is accepted on receive.
        ' Example: TERMINATOR_TYPE.LF gives vbLf, so Send appends a single line feed.
        Select Case TerminatorType
            Case TERMINATOR_TYPE.CRLF : terminator = vbCrLf
            Case TERMINATOR_TYPE.CR : terminator = vbCr
            Case TERMINATOR_TYPE.LF : terminator = vbLf
            Case Else : terminator = vbCrLf
        End Select

        Return terminator
    End Function

    ''' <summary>Opens the interface port</summary>
    ''' <returns>If the function succeeds, the return value is TRUE. If the function fails, the return value is FALSE.</returns>
    Public MustOverride Function Open() As Boolean

    ''' <summary>Closes the interface port</summary>
    ''' <returns>If the function succeeds, the return value is TRUE. If the function fails, the return value is FALSE.</returns>
    Public MustOverride Function Close() As Boolean

    ''' <summary>Sends command</summary>
    ''' <param name="Buffer">Buffer the command</param>
    ''' <returns>If the function succeeds, the return value is TRUE. If the function fails, the return value is FALSE.</returns>
    Public MustOverride Function Send(ByVal Buffer As String) As Boolean

    ''' <summary>Receives command</summary>
    ''' <param name="Buffer">Contains the received buffer</param>
    ''' <returns>If the function succeeds, the return value is TRUE. If the function fails, the return value is FALSE.</returns>
    Public MustOverride Function Receive(ByRef Buffer As String) As Boolean

    ''' <summary>Receives command</summary>
    ''' <param name="Buffer">Contains the received buffer</param>
    ''' <param name="Length">Indicates the read length</param>
    ''' <returns>If the function succeeds, the return value is TRUE. If the function fails, the return value is FALSE.</returns>
    Public MustOverride Function Receive(ByRef Buffer As Byte(), ByVal Length As Integer) As Boolean

    ''' <summary>Sends the command/Receives the reply</summary>
    ''' <param name="SendBuffer">Buffer the command</param>
    ''' <param name="ReceiveBuffer">Contains the received buffer</param>
    ''' <param name="Timeout">Indicates the timeout value[ms]</param>
    ''' <param name="ShowTimeoutError">True to show the error message when timeout error detected</param>
    ''' <returns>If the function succeeds, the return value is TRUE. If the function fails, the return value is FALSE.</returns>
    Public Overridable Function SendAndReceive(ByVal SendBuffer As String, ByRef ReceiveBuffer As String, ByVal Timeout As Long, Optional ByVal ShowTimeoutError As Boolean = True) As Boolean
        ' Sends one command and collects text until the terminator appears, the timeout passes, a
        ' Receive fails or StopSendAndReceive is set. Only the terminator case returns True.
        Dim watch As New Stopwatch
        Dim index As Integer = -1
        Dim delimiters As Char() = {vbCr, vbLf}
        Dim result As Boolean = False

        ' Cleared on every call so a stop requested during an earlier exchange does not abort this
        ' one.
        StopSendAndReceive = False

        'Sends the command
        result = Send(SendBuffer)
        If result = True Then
            'Start to receive
            ReceiveBuffer = ""
            watch.Start()

            While True
                ' A stop request drains whatever is still pending so the next reply does not start
                ' with stale data.
                If StopSendAndReceive = True Then
                    result = False
                    DiscardReceive()
                    Exit While
                End If

                Dim Buffer As String = ""
                result = Receive(Buffer)
                ' An empty chunk with success means nothing has arrived yet. It is not an error
                ' and falls through to the timeout check.
                If result = True And Buffer <> "" Then
                    ReceiveBuffer = ReceiveBuffer & Buffer

                    'Checks the terminator
                    Select Case TerminatorType
                        ' The search runs over the whole accumulated text, so a CRLF split across
                        ' two chunks is still found.
                        Case TERMINATOR_TYPE.CRLF : index = ReceiveBuffer.IndexOf(vbCrLf)
                        Case TERMINATOR_TYPE.CR : index = ReceiveBuffer.IndexOf(vbCr)
                        Case TERMINATOR_TYPE.LF : index = ReceiveBuffer.IndexOf(vbLf)
                        Case Else : index = ReceiveBuffer.IndexOfAny(delimiters)
                    End Select
                    If index >= 0 Then
                        ' Every CR and LF is removed, not just the trailing one. A reply with
                        ' inner line breaks is joined into one line, and text after the terminator
                        ' in the same chunk is kept.
                        ReceiveBuffer = ReceiveBuffer.Replace(vbCr, "")
                        ReceiveBuffer = ReceiveBuffer.Replace(vbLf, "")
                        Exit While
                    End If

                ElseIf result = False Then
                    Exit While
                End If

                'Checks the timeout
                If Timeout <> TimeoutForever Then
                    If watch.ElapsedMilliseconds >= Timeout Then
                        If ShowTimeoutError = True Then
                            MessageBox.Show(My.Resources.Timeout, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                        result = False
                        Exit While
                    End If
                End If

                ' Lets pending UI messages run during the wait, which is how a handler can set
                ' StopSendAndReceive. The loop never sleeps, so it polls continuously.
                Application.DoEvents()
            End While
            watch.Stop()
        End If

        Return result
    End Function

    ''' <summary>Discards the receive buffer</summary>
    ''' <returns>If the function succeeds, the return value is TRUE. If the function fails, the return value is FALSE.</returns>
    Public MustOverride Function DiscardReceive() As Boolean
#End Region

End Class
