' STAND-IN for the NI-488.2 .NET library (NationalInstruments.NI4882). Not the real driver: TEMPORARY declarations.
Namespace NationalInstruments.NI4882
    Public Enum TimeoutValue
        None = 0
        T10us = 1
        T10s = 13
    End Enum
    <Flags>
    Public Enum GpibStatusFlags
        None = 0
        Timeout = &H4000
    End Enum
    Public Class Device
        Implements IDisposable
        Public Sub New(board As Integer, pad As Byte, sad As Byte)
        End Sub
        Public Property IOTimeout As TimeoutValue
        Public ReadOnly Property LastCount As Integer
        Public Sub Write(s As String)
        End Sub
        Public Function ReadString() As String
            Return ""
        End Function
        Public Function ReadByteArray(n As Integer) As Byte()
            Return Nothing
        End Function
        Public Function GetCurrentStatus() As GpibStatusFlags
            Return 0
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
