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
    Private WithEvents dialogCloser As New Timer With {.Interval = 50}

    Public Sub New()
        form.Show()
        dialogCloser.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dialogCloser.Stop()
        form.Close()
    End Sub

    ' Closes each message box that the window opens and keeps its text.
    Private Sub dialogCloser_Tick(sender As Object, e As EventArgs) Handles dialogCloser.Tick
        For Each box As Form In Application.OpenForms.OfType(Of Form)().Where(Function(f) TypeOf f IsNot Form1).ToList()
            messages.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
            box.Close()
        Next
    End Sub

    Private ReadOnly Property Lines As List(Of String)
        Get
            Return form.List_PDOData.Items.Cast(Of String)().ToList()
        End Get
    End Property

    ' Lets the window's timer tick for the given time, or until done is true.
    Private Sub Pump(milliseconds As Integer, Optional done As Func(Of Boolean) = Nothing)
        Dim watch = Stopwatch.StartNew()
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
End Class
