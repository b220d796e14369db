' Stand-in for SerialPort.ReceivedBytesThreshold, which Mono leaves unwritten (its getter and setter throw
' NotImplementedException). On Mono the value is only kept; elsewhere the framework's own property serves.
Namespace MonoPorts
    Public Class SerialPort
        Inherits System.IO.Ports.SerialPort

        Private Shared ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
        Private threshold As Integer = 1

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub

        Public Shadows Property ReceivedBytesThreshold As Integer
            Get
                Return If(OnMono, threshold, MyBase.ReceivedBytesThreshold)
            End Get
            Set(ByVal value As Integer)
                If value <= 0 Then Throw New ArgumentOutOfRangeException("ReceivedBytesThreshold")
                If OnMono Then threshold = value Else MyBase.ReceivedBytesThreshold = value
            End Set
        End Property
    End Class
End Namespace
