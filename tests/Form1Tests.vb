Imports System.Reflection
Imports System.Windows.Forms
Imports PDO_Protocol
Imports Xunit

' Every test drives a shown Form1 as a user would. The windows share the device stand-in's
' state, so the tests of this one class run one at a time, and each closes its window, which
' shuts its master down.
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly form As New Form1
    Private ReadOnly messages As New List(Of String)
    ''' <summary>
    ''' Windows Forms timer that ticks on the test thread, so it also fires inside the modal loop of
    ''' a message box that a PerformClick opens, and closes that box so the click can return.
    ''' </summary>
    Private WithEvents dialogCloser As New Timer With {.Interval = 50}

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test gets its own shown window and timer,
    ''' and Dispose runs after it.
    ''' </summary>
    Public Sub New()
        form.Show()
        dialogCloser.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dialogCloser.Stop()
        ' The timer is stopped first, so no message box shown while the window closes is recorded
        ' after the test's asserts.
        form.Close()
    End Sub

    ' Closes each message box that the window opens and keeps its text.
    Private Sub dialogCloser_Tick(sender As Object, e As EventArgs) Handles dialogCloser.Tick
        ' Any open form that is not a Form1 is taken as a message box; ToList takes a copy because
        ' closing a box changes Application.OpenForms during the loop.
        For Each box As Form In Application.OpenForms.OfType(Of Form)().Where(Function(f) TypeOf f IsNot Form1).ToList()
            messages.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
            box.Close()
        Next
    End Sub

    Private ReadOnly Property Lines As List(Of String)
        Get
            ' A snapshot of the list at the moment of reading, so Pump's condition sees new lines
            ' on each call.
            Return form.List_PDOData.Items.Cast(Of String)().ToList()
        End Get
    End Property

    ' Lets the window's timer tick for the given time, or until done is true.
    Private Sub Pump(milliseconds As Integer, Optional done As Func(Of Boolean) = Nothing)
        Dim watch = Stopwatch.StartNew()
        ' The test holds the UI thread, so DoEvents is what lets Timer1 poll the master; Pump
        ' returns without failing when time runs out, leaving the assert that follows to report
        ' it.
        While watch.ElapsedMilliseconds < milliseconds AndAlso (done Is Nothing OrElse Not done())
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    <Fact>
    Public Sub OpensOnSlot0At10KbpsForNode1WithOnlyInitialMasterToPress()
        Assert.Equal("PDO Protocol", form.Text)
        Assert.Equal({"0", "10 kbps", "1"}, {form.Combo_Slot, form.Combo_Baud, form.Combo_Node}.Select(Function(c) c.SelectedItem.ToString().Trim()))
        Assert.True(form.Btn_Initial.Visible And form.Btn_Initial.Enabled)
        Assert.False(form.Btn_AddNode.Enabled Or form.Pal_PDO.Enabled)
    End Sub

    <Fact>
    Public Sub InitialMasterLocksSlotAndBaudAndShutdownGoesBackToTheStart()
        form.Combo_Slot.SelectedIndex = 2
        form.Combo_Baud.SelectedIndex = 7
        form.Btn_Initial.PerformClick()
        Assert.False(form.Combo_Slot.Enabled Or form.Combo_Baud.Enabled Or form.Btn_Initial.Visible)
        Assert.True(form.Btn_Shutdown.Enabled And form.Btn_AddNode.Enabled And form.Combo_Node.Enabled)

        ' A node is added first so that shutdown is checked with a node still attached.
        form.Btn_AddNode.PerformClick()
        form.Btn_Shutdown.PerformClick()
        Assert.True(form.Combo_Slot.Enabled And form.Combo_Baud.Enabled And form.Btn_Initial.Visible And form.Btn_Initial.Enabled)
        Assert.False(form.Combo_Node.Enabled Or form.Btn_AddNode.Enabled Or form.Btn_Remove.Enabled Or form.Pal_PDO.Enabled Or form.Timer1.Enabled)
        Assert.Empty(messages)
    End Sub

    <Fact>
    Public Sub AddNodeOpensThePdoPanelAndPollsTheNodesTxPdosUntilRemoveNode()
        form.Btn_Initial.PerformClick()
        form.Combo_Node.SelectedIndex = 4
        form.Btn_AddNode.PerformClick()
        Assert.False(form.Btn_AddNode.Visible Or form.Combo_Node.Enabled)
        Assert.True(form.Btn_Remove.Enabled And form.Pal_PDO.Enabled And form.Timer1.Enabled)

        form.Text_COBID.Text = "305"
        form.Text_D0.Text = "5A"
        form.Btn_PDOWrite.PerformClick()
        Pump(1000, Function() Lines.Count > 1)
        Assert.Equal({"305: 5A : Write OK", "285: 5A : Get TxPDO"}, Lines)

        form.Btn_Remove.PerformClick()
        Assert.True(form.Btn_AddNode.Visible And form.Btn_AddNode.Enabled And form.Combo_Node.Enabled)
        Assert.False(form.Btn_Remove.Enabled Or form.Pal_PDO.Enabled Or form.Timer1.Enabled)
        Assert.Empty(messages)
    End Sub

    <Fact>
    Public Sub PdoWriteIsListedAnsweredOnceOnTheTxPdoAndReadBackByPdoRemote()
        form.Btn_Initial.PerformClick()
        form.Btn_AddNode.PerformClick()
        form.Text_COBID.Text = "201"
        ' Index 2 gives a length of three, so only D0 to D2 are sent although all eight boxes are
        ' filled.
        form.Combo_PDOLen.SelectedIndex = 2
        Dim data = {"11", "22", "33", "44", "55", "66", "77", "88"}
        Dim boxes = {form.Text_D0, form.Text_D1, form.Text_D2, form.Text_D3, form.Text_D4, form.Text_D5, form.Text_D6, form.Text_D7}
        For i = 0 To 7
            boxes(i).Text = data(i)
        Next
        form.Btn_PDOWrite.PerformClick()
        Pump(1000, Function() Lines.Count > 1)
        ' The extra half second checks that the answer is listed only once: reading it clears its
        ' new flag, so later polls add nothing.
        Pump(500)
        form.Text_COBID.Text = "181"
        form.Btn_PDORemote.PerformClick()
        Assert.Equal({"201: 11 22 33 : Write OK", "181: 11 22 33 : Get TxPDO", "181: 11 22 33 : Remote OK"}, Lines)

        form.Btn_Clear.PerformClick()
        Assert.Empty(Lines)
        Assert.Empty(messages)

        ' FFF is above the 11-bit limit 7FF, so the write fails; node 2 at 182 has never been
        ' written, so the remote request gets NoAnswer.
        form.Text_COBID.Text = "FFF"
        form.Btn_PDOWrite.PerformClick()
        form.Text_COBID.Text = "182"
        form.Btn_PDORemote.PerformClick()
        Assert.Equal(2, messages.Count)
        Assert.Matches("^PDO Write Error, = [1-9][0-9]*$", messages(0))
        Assert.Matches("^PDO Remote Error, = [1-9][0-9]*$", messages(1))
        Assert.Empty(Lines)

        ' The node itself sends a TxPDO with no data bytes.
        I87123W_Net.I87123W.I87123_PDOWrite(0, &H201, 0, 0, New Byte(8) {}, 1)
        Pump(1000, Function() Lines.Count > 0)
        form.Text_COBID.Text = "181"
        form.Btn_PDORemote.PerformClick()
        Assert.Equal({"181: : Get TxPDO", "181: : Remote OK"}, Lines)
        Assert.Equal(2, messages.Count)
    End Sub

    <Fact>
    Public Sub PdoIdAndDataBoxesTakeOnlyHexDigitsAndBackspace()
        ' OnKeyPress is protected, so it is called by reflection to raise KeyPress on the form's
        ' handlers; Handled set to true means the key is refused.
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each box In {form.Text_COBID, form.Text_D0, form.Text_D1, form.Text_D2, form.Text_D3, form.Text_D4, form.Text_D5, form.Text_D6, form.Text_D7}
            ' Hex digits of both cases and backspace, ChrW(8), must pass, while g, G, space and
            ' minus must be refused.
            For Each key In "09afAFgG -" & ChrW(8)
                Dim press As New KeyPressEventArgs(key)
                onKeyPress.Invoke(box, {press})
                Assert.Equal("gG -".Contains(key), press.Handled)
            Next
        Next
    End Sub

    <Fact>
    Public Sub ClosingTheWindowShutsItsMasterDown()
        form.Btn_Initial.PerformClick()
        form.Close()
        Dim again As New Form1
        again.Show()
        ' Had closing the first window left slot 0 started, InitMaster would return MasterStarted
        ' and an error box would be recorded, which the last assert rules out.
        again.Btn_Initial.PerformClick()
        Pump(200)
        Assert.False(again.Btn_Initial.Visible)
        again.Close()
        Assert.Empty(messages)
    End Sub
End Class
