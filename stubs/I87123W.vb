' Stand-in for the controller's I87123W_Net library, which drives the CANopen master module in a
' slot. There is no module: each slot's master is kept in memory, and every added node loops
' what is written to its RxPDO1 to 4 (200, 300, 400, 500 hex plus the node ID) back on its
' TxPDO1 to 4 (180, 280, 380, 480 hex plus the node ID).
Namespace I87123W_Net
    Public Class I87123W
        Private Const Done As UInt16 = 0
        Private Const SlotOutOfRange As UInt16 = 1
        Private Const PortNotOpen As UInt16 = 2
        Private Const ArgumentOutOfRange As UInt16 = 3
        Private Const MasterNotStarted As UInt16 = 4
        Private Const MasterStarted As UInt16 = 5
        Private Const NodeAdded As UInt16 = 6
        Private Const NodeNotAdded As UInt16 = 7
        Private Const NoAnswer As UInt16 = 8

        Private Class Master
            Public ReadOnly Nodes As New HashSet(Of Byte)
            Public ReadOnly LastData As New Dictionary(Of UInt16, Byte())
            Public ReadOnly IsNew As New HashSet(Of UInt16)
        End Class

        Private Shared ReadOnly masters(7) As Master

        Private Shared Function StartedMaster(ByVal slot As Byte) As Master
            If slot > 7 Then Return Nothing
            Return masters(slot)
        End Function

        Public Shared Function I87123_InitMaster(ByVal slot As Byte, ByVal port As IntPtr, ByVal mode As Byte, ByVal baud As Byte, ByVal blockMode As Byte) As UInt16
            If slot > 7 Then Return SlotOutOfRange
            If port = IntPtr.Zero Then Return PortNotOpen
            If baud > 7 Then Return ArgumentOutOfRange
            If masters(slot) IsNot Nothing Then Return MasterStarted
            masters(slot) = New Master
            Return Done
        End Function

        Public Shared Function I87123_ShutdownMaster(ByVal slot As Byte) As UInt16
            If StartedMaster(slot) Is Nothing Then Return MasterNotStarted
            masters(slot) = Nothing
            Return Done
        End Function

        Public Shared Function I87123_AddNode(ByVal slot As Byte, ByVal node As Byte, ByVal mode As Byte, ByVal delayTime As UInt16, ByVal timeout As UInt16, ByVal blockMode As Byte) As UInt16
            Dim m As Master = StartedMaster(slot)
            If m Is Nothing Then Return MasterNotStarted
            If node < 1 Or node > 127 Then Return ArgumentOutOfRange
            If Not m.Nodes.Add(node) Then Return NodeAdded
            Return Done
        End Function

        Public Shared Function I87123_RemoveNode(ByVal slot As Byte, ByVal node As Byte, ByVal blockMode As Byte) As UInt16
            Dim m As Master = StartedMaster(slot)
            If m Is Nothing Then Return MasterNotStarted
            If Not m.Nodes.Remove(node) Then Return NodeNotAdded
            For Each txPdo As UInt16 In {&H180 + node, &H280 + node, &H380 + node, &H480 + node}
                m.LastData.Remove(txPdo)
                m.IsNew.Remove(txPdo)
            Next
            Return Done
        End Function

        Public Shared Function I87123_PDOWrite(ByVal slot As Byte, ByVal cobId As UInt16, ByVal mode As Byte, ByVal len As Byte, ByVal data() As Byte, ByVal blockMode As Byte) As UInt16
            Dim m As Master = StartedMaster(slot)
            If m Is Nothing Then Return MasterNotStarted
            If len > 8 Or cobId > &H7FF Then Return ArgumentOutOfRange
            Dim rxPdo As Integer = cobId >> 8
            If rxPdo >= 2 And rxPdo <= 5 And m.Nodes.Contains(CByte(cobId And &HFF)) Then
                Dim txPdo As UInt16 = cobId - &H80
                Dim answer(len - 1) As Byte
                Array.Copy(data, answer, len)
                m.LastData(txPdo) = answer
                m.IsNew.Add(txPdo)
            End If
            Return Done
        End Function

        ''' <summary>
        ''' A real CANopen remote request sends a remote frame and waits for the node's answer; here
        ''' the last looped-back data is returned, and NoAnswer means no RxPDO was written for that
        ''' TxPDO.
        ''' </summary>
        Public Shared Function I87123_PDORemote(ByVal slot As Byte, ByVal cobId As UInt16, ByRef len As Byte, ByVal data() As Byte, ByVal blockMode As Byte) As UInt16
            Dim m As Master = StartedMaster(slot)
            If m Is Nothing Then Return MasterNotStarted
            If Not m.LastData.ContainsKey(cobId) Then Return NoAnswer
            len = m.LastData(cobId).Length
            Array.Copy(m.LastData(cobId), data, len)
            Return Done
        End Function

        Public Shared Function I87123_GetPDOLastData(ByVal slot As Byte, ByVal cobId As UInt16, ByRef isNew As Byte, ByRef len As Byte, ByVal data() As Byte, ByVal blockMode As Byte) As UInt16
            Dim m As Master = StartedMaster(slot)
            If m Is Nothing Then Return MasterNotStarted
            isNew = If(m.IsNew.Remove(cobId), 1, 0)
            len = 0
            If m.LastData.ContainsKey(cobId) Then
                len = m.LastData(cobId).Length
                Array.Copy(m.LastData(cobId), data, len)
            End If
            Return Done
        End Function
    End Class
End Namespace
