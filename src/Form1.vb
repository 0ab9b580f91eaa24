' Windows Forms front end for a CAN master module, driven through the I87123W library over a
' serial port that is opened at load. The user picks slot and baud, initializes the master, then
' adds one node. That enables PDO writes, remote PDO requests, and a timer that polls the node's
' four transmit PDO COB-IDs into the list. The combo handlers set the shared fields SLOT, BAUD,
' NODE and DelayTime, and every library call reads them. A nonzero status from any button call is
' shown in a message box and leaves the controls as they were.
Imports XPacNET.XPac
Imports I87123W_Net.I87123W

Public Class Form1
    Private SLOT As Byte
    Private BAUD As Byte
    Private NODE As Byte
    ''' <summary>
    ''' Passed unchanged as the last argument of every library call and never modified.
    ''' </summary>
    Private BlockMode As Byte = 1
    ''' <summary>
    ''' Serial handle opened once at load, handed to InitMaster and closed when the form closes.
    ''' </summary>
    Private PORT As IntPtr
    ''' <summary>
    ''' Only the baud handler sets this, and only AddNode uses it.
    ''' </summary>
    Private DelayTime As UInt16
    ''' <summary>
    ''' Status of the last button-driven library call, where zero means success.
    ''' </summary>
    Private ret As UInt16
    Private errstr As String

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These defaults match index 0 of each combo; NODE is 1 because node numbers are the node
        ' index plus one.
        SLOT = 0
        BAUD = 0
        NODE = 1
        Combo_Slot.Enabled = True
        Combo_Baud.Enabled = True
        Combo_Node.Enabled = False
        Combo_Slot.SelectedIndex = 0
        Combo_Baud.SelectedIndex = 0
        Combo_Node.SelectedIndex = 0
        Btn_AddNode.Enabled = False
        Btn_AddNode.Visible = True
        Btn_Remove.Enabled = False
        Pal_PDO.Enabled = False
        ' Opened before any Initial click, because InitMaster needs this handle.
        PORT = uart_Open("COM1:,115200,N,8,1")
    End Sub

    Private Sub Form1_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed

        ' Shuts the master down even if it was never initialized, ignoring the status, and only
        ' then closes the port it used.
        I87123_ShutdownMaster(SLOT)
        uart_Close(PORT)

    End Sub

    Private Sub Combo_Slot_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_Slot.SelectedIndexChanged
        SLOT = Combo_Slot.SelectedIndex
    End Sub

    Private Sub Combo_Baud_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_Baud.SelectedIndexChanged
        ' The index goes straight to InitMaster as the baud code, and the delay falls as the index
        ' rises: 0 gives 15, 1 gives 7, 2 gives 3, 3 or 4 gives 1, and 5 to 7 give 0. Any other
        ' index leaves DelayTime as it was.
        BAUD = Combo_Baud.SelectedIndex
        Select Case BAUD
            Case 0
                DelayTime = 15
            Case 1
                DelayTime = 7
            Case 2
                DelayTime = 3
            Case 3, 4
                DelayTime = 1
            Case 5, 6, 7
                DelayTime = 0
        End Select
    End Sub

    Private Sub Combo_Node_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_Node.SelectedIndexChanged
        ' Index 0 selects node 1, so node 0 can never be chosen.
        NODE = Combo_Node.SelectedIndex + 1
    End Sub

    Private Sub Btn_Initial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Initial.Click

        ret = I87123_InitMaster(SLOT, PORT, 0, BAUD, BlockMode)

        If ret <> 0 Then
            errstr = "Initial Error, = " + ret.ToString("D")
            MessageBox.Show(errstr)
        Else
            ' Slot and baud are locked while the master runs, since they were fixed by InitMaster.
            Combo_Slot.Enabled = False
            Combo_Baud.Enabled = False
            Combo_Node.Enabled = True
            Btn_Initial.Enabled = False
            Btn_Initial.Visible = False
            Btn_Shutdown.Enabled = True
            Btn_AddNode.Enabled = True
            Btn_AddNode.Visible = True
        End If

    End Sub

    Private Sub Btn_Shutdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Shutdown.Click

        ret = I87123_ShutdownMaster(SLOT)

        If ret <> 0 Then
            errstr = "Shutdown Error, = " + ret.ToString("D")
            MessageBox.Show(errstr)
        Else
            Combo_Slot.Enabled = True
            Combo_Baud.Enabled = True
            Combo_Node.Enabled = False
            Btn_Initial.Enabled = True
            Btn_Initial.Visible = True
            Btn_Shutdown.Enabled = False
            Btn_AddNode.Enabled = False
            Btn_AddNode.Visible = True
            Btn_Remove.Enabled = False
            Pal_PDO.Enabled = False
            ' Stops the poll, because the master it reads from is gone.
            Timer1.Enabled = False
        End If

    End Sub

    Private Sub Btn_AddNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_AddNode.Click

        ' Uses the DelayTime derived from the baud chosen before Initial.
        ret = I87123_AddNode(SLOT, NODE, 1, DelayTime, 200, BlockMode)
        If ret <> 0 Then
            errstr = "AddNode Error, = " + ret.ToString("D")
            MessageBox.Show(errstr)
        Else
            Btn_AddNode.Enabled = False
            Btn_AddNode.Visible = False
            Btn_Remove.Enabled = True
            ' The node is locked while added, because both Remove and the timer poll use NODE.
            Combo_Node.Enabled = False
            ' Resets the write length to index 0, which is 1 byte.
            Combo_PDOLen.SelectedIndex = 0
            Pal_PDO.Enabled = True
            ' Starts polling only once a node exists.
            Timer1.Enabled = True
        End If

    End Sub

    Private Sub Btn_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Remove.Click

        ret = I87123_RemoveNode(SLOT, NODE, BlockMode)

        If ret <> 0 Then
            errstr = "RemoveNode Error, = " + ret.ToString("D")
            MessageBox.Show(errstr)
        Else
            Btn_Remove.Enabled = False
            Btn_AddNode.Enabled = True
            Btn_AddNode.Visible = True
            Combo_Node.Enabled = True
            Pal_PDO.Enabled = False
            ' Stops polling the removed node.
            Timer1.Enabled = False
        End If

    End Sub

    Private Sub Btn_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Clear.Click

        List_PDOData.Items.Clear()

    End Sub

    Private Sub Check_Is_Hex(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text_D1.KeyPress, Text_D2.KeyPress, Text_D3.KeyPress, Text_D0.KeyPress, Text_D4.KeyPress, Text_D5.KeyPress, Text_D6.KeyPress, Text_D7.KeyPress, Text_COBID.KeyPress

        ' Only hex digits and backspace get through, and every other key is swallowed.
        If Not ("1234567890ABCDEFabcdef".IndexOf(e.KeyChar) <> -1 Or e.KeyChar = ControlChars.Back) Then
            e.Handled = True
        End If

    End Sub

    Private Sub Btn_PDOWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_PDOWrite.Click
        Dim xCOBID As UInt16
        Dim Str As String
        Dim i As UInt16
        Dim xDLen As Byte
        ' Bounds 0 to 8 give nine elements, but only the first eight are filled from the boxes.
        Dim xData(8) As Byte

        ' Reads the COB-ID as hex, so "201" becomes 0x201 (513).
        xCOBID = Convert.ToUInt16(Text_COBID.Text, 16)
        ' The length is one-based: index 3 gives 4 bytes, so only D0 to D3 are logged below,
        ' though all eight boxes are converted.
        xDLen = Combo_PDOLen.SelectedIndex + 1
        xData(0) = Convert.ToByte(Text_D0.Text, 16)
        xData(1) = Convert.ToByte(Text_D1.Text, 16)
        xData(2) = Convert.ToByte(Text_D2.Text, 16)
        xData(3) = Convert.ToByte(Text_D3.Text, 16)
        xData(4) = Convert.ToByte(Text_D4.Text, 16)
        xData(5) = Convert.ToByte(Text_D5.Text, 16)
        xData(6) = Convert.ToByte(Text_D6.Text, 16)
        xData(7) = Convert.ToByte(Text_D7.Text, 16)
        ret = I87123_PDOWrite(SLOT, xCOBID, 0, xDLen, xData, BlockMode)

        If ret <> 0 Then
            errstr = "PDO Write Error, = " + ret.ToString("D")
            MessageBox.Show(errstr)
        Else
            Str = Text_COBID.Text + ": "
            ' With xDLen 2 and bytes 0A 0B, this logs "201: 0A 0B : Write OK".
            For i = 0 To xDLen - 1
                Str = Str + xData(i).ToString("X2") + " "
            Next
            Str = Str + ": Write OK"
            List_PDOData.Items.Add(Str)
        End If

    End Sub

    Private Sub Btn_PDORemote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_PDORemote.Click
        Dim COBID As UInt16
        Dim Str As String
        Dim i As Integer
        Dim Len As Byte
        Dim xData(8) As Byte

        COBID = Convert.ToUInt16(Text_COBID.Text, 16)

        ' Afterwards Len is read as the count of xData bytes to log.
        ret = I87123_PDORemote(SLOT, COBID, Len, xData, BlockMode)

        If ret <> 0 Then
            errstr = "PDO Remote Error, = " + ret.ToString("D")
            MessageBox.Show(errstr)
        Else
            Str = Text_COBID.Text + ": "
            ' If Len is 0, the range 0 To -1 is empty and only the COB-ID and suffix are logged.
            For i = 0 To Len - 1
                Str = Str + xData(i).ToString("X2") + " "
            Next
            Str = Str + ": Remote OK"
            List_PDOData.Items.Add(Str)
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim xData(8) As Byte
        Dim i As Integer
        Dim ID, Len As Byte
        Dim Str As String
        Dim Result As UInt16

        ' Polls the four transmit PDO COB-IDs 0x180, 0x280, 0x380 and 0x480 plus the node, so node
        ' 5 gives 0x185 here. A line is logged only when the status is 0 and ID is 1.
        Result = I87123_GetPDOLastData(SLOT, &H180 + NODE, ID, Len, xData, BlockMode)

        If Result = 0 And ID = 1 Then
            ' The hex label is not padded, so node 5 shows as "185: ".
            Str = (&H180 + NODE).ToString("X") + ": "
            For i = 0 To Len - 1
                Str = Str + xData(i).ToString("X2") + " "
            Next
            Str = Str + ": Get TxPDO"
            List_PDOData.Items.Add(Str)
        End If

        ' Same check for the second transmit COB-ID, for example 0x285 for node 5.
        Result = I87123_GetPDOLastData(SLOT, &H280 + NODE, ID, Len, xData, BlockMode)

        If Result = 0 And ID = 1 Then
            Str = (&H280 + NODE).ToString("X") + ": "
            For i = 0 To Len - 1
                Str = Str + xData(i).ToString("X2") + " "
            Next
            Str = Str + ": Get TxPDO"
            List_PDOData.Items.Add(Str)
        End If

        ' Third transmit COB-ID, for example 0x385 for node 5.
        Result = I87123_GetPDOLastData(SLOT, &H380 + NODE, ID, Len, xData, BlockMode)

        If Result = 0 And ID = 1 Then
            Str = (&H380 + NODE).ToString("X") + ": "
            For i = 0 To Len - 1
                Str = Str + xData(i).ToString("X2") + " "
            Next
            Str = Str + ": Get TxPDO"
            List_PDOData.Items.Add(Str)
        End If

        ' Fourth transmit COB-ID, for example 0x485 for node 5, reusing the same buffer and Len
        ' variables as the checks above.
        Result = I87123_GetPDOLastData(SLOT, &H480 + NODE, ID, Len, xData, BlockMode)

        If Result = 0 And ID = 1 Then
            Str = (&H480 + NODE).ToString("X") + ": "
            For i = 0 To Len - 1
                Str = Str + xData(i).ToString("X2") + " "
            Next
            Str = Str + ": Get TxPDO"
            List_PDOData.Items.Add(Str)
        End If

    End Sub
End Class
