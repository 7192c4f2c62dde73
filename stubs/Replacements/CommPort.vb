' Mono's System.IO.Ports.SerialPort throws NotImplementedException from DiscardNull and
' ReceivedBytesThreshold. This port keeps those settings itself where the framework lacks them,
' and then drops null bytes in ReadExisting. (Mono never raises DataReceived, so the threshold
' has nothing to act on there.)
Imports System.IO.Ports

Namespace MonoCompat

    Public Class CommPort
        Inherits SerialPort

        Private discardNulls As Boolean
        Private frameworkDiscards As Boolean
        Private threshold As Integer = 1

        Public Shadows Property DiscardNull As Boolean
            Get
                Return discardNulls
            End Get
            Set(ByVal value As Boolean)
                discardNulls = value
                frameworkDiscards = PassedOn(Sub() MyBase.DiscardNull = value)
            End Set
        End Property

        Public Shadows Property ReceivedBytesThreshold As Integer
            Get
                Return threshold
            End Get
            Set(ByVal value As Integer)
                threshold = value
                PassedOn(Sub() MyBase.ReceivedBytesThreshold = value)
            End Set
        End Property

        Public Shadows Function ReadExisting() As String
            Dim text As String = MyBase.ReadExisting()
            If discardNulls And Not frameworkDiscards Then text = text.Replace(ChrW(0), "")
            Return text
        End Function

        Private Shared Function PassedOn(ByVal setting As Action) As Boolean
            Try
                setting()
                Return True
            Catch ex As NotImplementedException
                Return False
            End Try
        End Function
    End Class

End Namespace
