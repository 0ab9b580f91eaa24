' Stand-in for the controller's XPacNET library: no COM port is opened, uart_Open only hands
' out a new handle for settings that name a port.
Namespace XPacNET
    Public Class XPac
        Private Shared lastHandle As Integer

        Public Shared Function uart_Open(ByVal settings As String) As IntPtr
            If Not System.Text.RegularExpressions.Regex.IsMatch(settings, "^COM\d+:") Then
                Return IntPtr.Zero
            End If
            lastHandle += 1
            Return New IntPtr(lastHandle)
        End Function
    End Class
End Namespace
