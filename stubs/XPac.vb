' Stand-in for the controller's XPacNET library: no COM port is opened, uart_Open only hands
' out a new handle for settings that name a port not already open, until uart_Close frees it.
Namespace XPacNET
    Public Class XPac
        Private Shared lastHandle As Integer
        Private Shared ReadOnly openPorts As New Dictionary(Of IntPtr, String)

        Public Shared Function uart_Open(ByVal settings As String) As IntPtr
            Dim port As String = System.Text.RegularExpressions.Regex.Match(settings, "^COM\d+(?=:)").Value
            If port = "" Or openPorts.ContainsValue(port) Then
                Return IntPtr.Zero
            End If
            lastHandle += 1
            openPorts.Add(New IntPtr(lastHandle), port)
            Return New IntPtr(lastHandle)
        End Function

        Public Shared Function uart_Close(ByVal port As IntPtr) As Boolean
            Return openPorts.Remove(port)
        End Function
    End Class
End Namespace
