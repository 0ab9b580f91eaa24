<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Btn_AddNode = New System.Windows.Forms.Button
        Me.Btn_Remove = New System.Windows.Forms.Button
        Me.Btn_Initial = New System.Windows.Forms.Button
        Me.Btn_Shutdown = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Combo_Node = New System.Windows.Forms.ComboBox
        Me.Combo_Baud = New System.Windows.Forms.ComboBox
        Me.Combo_Slot = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Pal_PDO = New System.Windows.Forms.Panel
        Me.List_PDOData = New System.Windows.Forms.ListBox
        Me.Combo_PDOLen = New System.Windows.Forms.ComboBox
        Me.Btn_Clear = New System.Windows.Forms.Button
        Me.Btn_PDORemote = New System.Windows.Forms.Button
        Me.Btn_PDOWrite = New System.Windows.Forms.Button
        Me.Text_D7 = New System.Windows.Forms.TextBox
        Me.Text_D3 = New System.Windows.Forms.TextBox
        Me.Text_D6 = New System.Windows.Forms.TextBox
        Me.Text_D2 = New System.Windows.Forms.TextBox
        Me.Text_D5 = New System.Windows.Forms.TextBox
        Me.Text_D1 = New System.Windows.Forms.TextBox
        Me.Text_D4 = New System.Windows.Forms.TextBox
        Me.Text_D0 = New System.Windows.Forms.TextBox
        Me.Text_COBID = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer
        Me.Pal_PDO.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_AddNode
        '
        Me.Btn_AddNode.Location = New System.Drawing.Point(232, 63)
        Me.Btn_AddNode.Name = "Btn_AddNode"
        Me.Btn_AddNode.Size = New System.Drawing.Size(106, 23)
        Me.Btn_AddNode.TabIndex = 31
        Me.Btn_AddNode.Text = "Add Node"
        '
        'Btn_Remove
        '
        Me.Btn_Remove.Location = New System.Drawing.Point(232, 63)
        Me.Btn_Remove.Name = "Btn_Remove"
        Me.Btn_Remove.Size = New System.Drawing.Size(106, 23)
        Me.Btn_Remove.TabIndex = 33
        Me.Btn_Remove.Text = "Remove Node"
        '
        'Btn_Initial
        '
        Me.Btn_Initial.Location = New System.Drawing.Point(232, 34)
        Me.Btn_Initial.Name = "Btn_Initial"
        Me.Btn_Initial.Size = New System.Drawing.Size(106, 23)
        Me.Btn_Initial.TabIndex = 32
        Me.Btn_Initial.Text = "Initial Master"
        '
        'Btn_Shutdown
        '
        Me.Btn_Shutdown.Location = New System.Drawing.Point(232, 34)
        Me.Btn_Shutdown.Name = "Btn_Shutdown"
        Me.Btn_Shutdown.Size = New System.Drawing.Size(106, 23)
        Me.Btn_Shutdown.TabIndex = 34
        Me.Btn_Shutdown.Text = "Shutdown"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 19)
        Me.Label3.Text = "Node ID"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 19)
        Me.Label1.Text = "Slot No."
        '
        'Combo_Node
        '
        Me.Combo_Node.Items.Add("    1")
        Me.Combo_Node.Items.Add("    2")
        Me.Combo_Node.Items.Add("    3")
        Me.Combo_Node.Items.Add("    4")
        Me.Combo_Node.Items.Add("    5")
        Me.Combo_Node.Items.Add("    6")
        Me.Combo_Node.Items.Add("    7")
        Me.Combo_Node.Items.Add("    8")
        Me.Combo_Node.Items.Add("    9")
        Me.Combo_Node.Items.Add("  10")
        Me.Combo_Node.Items.Add("  11")
        Me.Combo_Node.Items.Add("  12")
        Me.Combo_Node.Items.Add("  13")
        Me.Combo_Node.Items.Add("  14")
        Me.Combo_Node.Items.Add("  15")
        Me.Combo_Node.Items.Add("  16")
        Me.Combo_Node.Items.Add("  17")
        Me.Combo_Node.Items.Add("  18")
        Me.Combo_Node.Items.Add("  19")
        Me.Combo_Node.Items.Add("  20")
        Me.Combo_Node.Items.Add("  21")
        Me.Combo_Node.Items.Add("  22")
        Me.Combo_Node.Items.Add("  23")
        Me.Combo_Node.Items.Add("  24")
        Me.Combo_Node.Items.Add("  25")
        Me.Combo_Node.Items.Add("  26")
        Me.Combo_Node.Items.Add("  27")
        Me.Combo_Node.Items.Add("  28")
        Me.Combo_Node.Items.Add("  29")
        Me.Combo_Node.Items.Add("  30")
        Me.Combo_Node.Items.Add("  31")
        Me.Combo_Node.Items.Add("  32")
        Me.Combo_Node.Items.Add("  33")
        Me.Combo_Node.Items.Add("  34")
        Me.Combo_Node.Items.Add("  35")
        Me.Combo_Node.Items.Add("  36")
        Me.Combo_Node.Items.Add("  37")
        Me.Combo_Node.Items.Add("  38")
        Me.Combo_Node.Items.Add("  39")
        Me.Combo_Node.Items.Add("  40")
        Me.Combo_Node.Items.Add("  41")
        Me.Combo_Node.Items.Add("  42")
        Me.Combo_Node.Items.Add("  43")
        Me.Combo_Node.Items.Add("  44")
        Me.Combo_Node.Items.Add("  45")
        Me.Combo_Node.Items.Add("  46")
        Me.Combo_Node.Items.Add("  47")
        Me.Combo_Node.Items.Add("  48")
        Me.Combo_Node.Items.Add("  49")
        Me.Combo_Node.Items.Add("  50")
        Me.Combo_Node.Items.Add("  51")
        Me.Combo_Node.Items.Add("  52")
        Me.Combo_Node.Items.Add("  53")
        Me.Combo_Node.Items.Add("  54")
        Me.Combo_Node.Items.Add("  55")
        Me.Combo_Node.Items.Add("  56")
        Me.Combo_Node.Items.Add("  57")
        Me.Combo_Node.Items.Add("  58")
        Me.Combo_Node.Items.Add("  59")
        Me.Combo_Node.Items.Add("  60")
        Me.Combo_Node.Items.Add("  61")
        Me.Combo_Node.Items.Add("  62")
        Me.Combo_Node.Items.Add("  63")
        Me.Combo_Node.Items.Add("  64")
        Me.Combo_Node.Items.Add("  65")
        Me.Combo_Node.Items.Add("  66")
        Me.Combo_Node.Items.Add("  67")
        Me.Combo_Node.Items.Add("  68")
        Me.Combo_Node.Items.Add("  69")
        Me.Combo_Node.Items.Add("  70")
        Me.Combo_Node.Items.Add("  71")
        Me.Combo_Node.Items.Add("  72")
        Me.Combo_Node.Items.Add("  73")
        Me.Combo_Node.Items.Add("  74")
        Me.Combo_Node.Items.Add("  75")
        Me.Combo_Node.Items.Add("  76")
        Me.Combo_Node.Items.Add("  77")
        Me.Combo_Node.Items.Add("  78")
        Me.Combo_Node.Items.Add("  79")
        Me.Combo_Node.Items.Add("  80")
        Me.Combo_Node.Items.Add("  81")
        Me.Combo_Node.Items.Add("  82")
        Me.Combo_Node.Items.Add("  83")
        Me.Combo_Node.Items.Add("  84")
        Me.Combo_Node.Items.Add("  85")
        Me.Combo_Node.Items.Add("  86")
        Me.Combo_Node.Items.Add("  87")
        Me.Combo_Node.Items.Add("  88")
        Me.Combo_Node.Items.Add("  89")
        Me.Combo_Node.Items.Add("  90")
        Me.Combo_Node.Items.Add("  91")
        Me.Combo_Node.Items.Add("  92")
        Me.Combo_Node.Items.Add("  93")
        Me.Combo_Node.Items.Add("  94")
        Me.Combo_Node.Items.Add("  95")
        Me.Combo_Node.Items.Add("  96")
        Me.Combo_Node.Items.Add("  97")
        Me.Combo_Node.Items.Add("  98")
        Me.Combo_Node.Items.Add("  99")
        Me.Combo_Node.Items.Add("100")
        Me.Combo_Node.Items.Add("101")
        Me.Combo_Node.Items.Add("102")
        Me.Combo_Node.Items.Add("103")
        Me.Combo_Node.Items.Add("104")
        Me.Combo_Node.Items.Add("105")
        Me.Combo_Node.Items.Add("106")
        Me.Combo_Node.Items.Add("107")
        Me.Combo_Node.Items.Add("108")
        Me.Combo_Node.Items.Add("109")
        Me.Combo_Node.Items.Add("110")
        Me.Combo_Node.Items.Add("111")
        Me.Combo_Node.Items.Add("112")
        Me.Combo_Node.Items.Add("113")
        Me.Combo_Node.Items.Add("114")
        Me.Combo_Node.Items.Add("115")
        Me.Combo_Node.Items.Add("116")
        Me.Combo_Node.Items.Add("117")
        Me.Combo_Node.Items.Add("118")
        Me.Combo_Node.Items.Add("119")
        Me.Combo_Node.Items.Add("120")
        Me.Combo_Node.Items.Add("121")
        Me.Combo_Node.Items.Add("122")
        Me.Combo_Node.Items.Add("123")
        Me.Combo_Node.Items.Add("124")
        Me.Combo_Node.Items.Add("125")
        Me.Combo_Node.Items.Add("126")
        Me.Combo_Node.Items.Add("127")
        Me.Combo_Node.Location = New System.Drawing.Point(89, 63)
        Me.Combo_Node.Name = "Combo_Node"
        Me.Combo_Node.Size = New System.Drawing.Size(126, 23)
        Me.Combo_Node.TabIndex = 28
        '
        'Combo_Baud
        '
        Me.Combo_Baud.Items.Add("    10 kbps")
        Me.Combo_Baud.Items.Add("    20 kbps")
        Me.Combo_Baud.Items.Add("    50 kbps")
        Me.Combo_Baud.Items.Add("  125 kbps")
        Me.Combo_Baud.Items.Add("  250 kbps")
        Me.Combo_Baud.Items.Add("  500 kbps")
        Me.Combo_Baud.Items.Add("  800 kbps")
        Me.Combo_Baud.Items.Add("1000 kbps")
        Me.Combo_Baud.Location = New System.Drawing.Point(89, 34)
        Me.Combo_Baud.Name = "Combo_Baud"
        Me.Combo_Baud.Size = New System.Drawing.Size(126, 23)
        Me.Combo_Baud.TabIndex = 29
        '
        'Combo_Slot
        '
        Me.Combo_Slot.Items.Add("0")
        Me.Combo_Slot.Items.Add("1")
        Me.Combo_Slot.Items.Add("2")
        Me.Combo_Slot.Items.Add("3")
        Me.Combo_Slot.Items.Add("4")
        Me.Combo_Slot.Items.Add("5")
        Me.Combo_Slot.Items.Add("6")
        Me.Combo_Slot.Items.Add("7")
        Me.Combo_Slot.Location = New System.Drawing.Point(89, 5)
        Me.Combo_Slot.Name = "Combo_Slot"
        Me.Combo_Slot.Size = New System.Drawing.Size(126, 23)
        Me.Combo_Slot.TabIndex = 30
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 19)
        Me.Label2.Text = "Baud Rate"
        '
        'Pal_PDO
        '
        Me.Pal_PDO.Controls.Add(Me.List_PDOData)
        Me.Pal_PDO.Controls.Add(Me.Combo_PDOLen)
        Me.Pal_PDO.Controls.Add(Me.Btn_Clear)
        Me.Pal_PDO.Controls.Add(Me.Btn_PDORemote)
        Me.Pal_PDO.Controls.Add(Me.Btn_PDOWrite)
        Me.Pal_PDO.Controls.Add(Me.Text_D7)
        Me.Pal_PDO.Controls.Add(Me.Text_D3)
        Me.Pal_PDO.Controls.Add(Me.Text_D6)
        Me.Pal_PDO.Controls.Add(Me.Text_D2)
        Me.Pal_PDO.Controls.Add(Me.Text_D5)
        Me.Pal_PDO.Controls.Add(Me.Text_D1)
        Me.Pal_PDO.Controls.Add(Me.Text_D4)
        Me.Pal_PDO.Controls.Add(Me.Text_D0)
        Me.Pal_PDO.Controls.Add(Me.Text_COBID)
        Me.Pal_PDO.Controls.Add(Me.Label5)
        Me.Pal_PDO.Controls.Add(Me.Label4)
        Me.Pal_PDO.Controls.Add(Me.Label6)
        Me.Pal_PDO.Location = New System.Drawing.Point(6, 89)
        Me.Pal_PDO.Name = "Pal_PDO"
        Me.Pal_PDO.Size = New System.Drawing.Size(345, 215)
        '
        'List_PDOData
        '
        Me.List_PDOData.Location = New System.Drawing.Point(7, 92)
        Me.List_PDOData.Name = "List_PDOData"
        Me.List_PDOData.Size = New System.Drawing.Size(329, 98)
        Me.List_PDOData.TabIndex = 33
        '
        'Combo_PDOLen
        '
        Me.Combo_PDOLen.Items.Add("1")
        Me.Combo_PDOLen.Items.Add("2")
        Me.Combo_PDOLen.Items.Add("3")
        Me.Combo_PDOLen.Items.Add("4")
        Me.Combo_PDOLen.Items.Add("5")
        Me.Combo_PDOLen.Items.Add("6")
        Me.Combo_PDOLen.Items.Add("7")
        Me.Combo_PDOLen.Items.Add("8")
        Me.Combo_PDOLen.Location = New System.Drawing.Point(88, 19)
        Me.Combo_PDOLen.Name = "Combo_PDOLen"
        Me.Combo_PDOLen.Size = New System.Drawing.Size(66, 23)
        Me.Combo_PDOLen.TabIndex = 4
        '
        'Btn_Clear
        '
        Me.Btn_Clear.Location = New System.Drawing.Point(252, 192)
        Me.Btn_Clear.Name = "Btn_Clear"
        Me.Btn_Clear.Size = New System.Drawing.Size(84, 23)
        Me.Btn_Clear.TabIndex = 31
        Me.Btn_Clear.Text = "Clear"
        '
        'Btn_PDORemote
        '
        Me.Btn_PDORemote.Location = New System.Drawing.Point(252, 19)
        Me.Btn_PDORemote.Name = "Btn_PDORemote"
        Me.Btn_PDORemote.Size = New System.Drawing.Size(84, 23)
        Me.Btn_PDORemote.TabIndex = 31
        Me.Btn_PDORemote.Text = "PDO Remote"
        '
        'Btn_PDOWrite
        '
        Me.Btn_PDOWrite.Location = New System.Drawing.Point(161, 19)
        Me.Btn_PDOWrite.Name = "Btn_PDOWrite"
        Me.Btn_PDOWrite.Size = New System.Drawing.Size(84, 23)
        Me.Btn_PDOWrite.TabIndex = 31
        Me.Btn_PDOWrite.Text = "PDO Write"
        '
        'Text_D7
        '
        Me.Text_D7.Location = New System.Drawing.Point(280, 63)
        Me.Text_D7.MaxLength = 2
        Me.Text_D7.Name = "Text_D7"
        Me.Text_D7.Size = New System.Drawing.Size(35, 23)
        Me.Text_D7.TabIndex = 1
        Me.Text_D7.Text = "00"
        '
        'Text_D3
        '
        Me.Text_D3.Location = New System.Drawing.Point(124, 63)
        Me.Text_D3.MaxLength = 2
        Me.Text_D3.Name = "Text_D3"
        Me.Text_D3.Size = New System.Drawing.Size(35, 23)
        Me.Text_D3.TabIndex = 1
        Me.Text_D3.Text = "00"
        '
        'Text_D6
        '
        Me.Text_D6.Location = New System.Drawing.Point(241, 63)
        Me.Text_D6.MaxLength = 2
        Me.Text_D6.Name = "Text_D6"
        Me.Text_D6.Size = New System.Drawing.Size(35, 23)
        Me.Text_D6.TabIndex = 1
        Me.Text_D6.Text = "00"
        '
        'Text_D2
        '
        Me.Text_D2.Location = New System.Drawing.Point(85, 63)
        Me.Text_D2.MaxLength = 2
        Me.Text_D2.Name = "Text_D2"
        Me.Text_D2.Size = New System.Drawing.Size(35, 23)
        Me.Text_D2.TabIndex = 1
        Me.Text_D2.Text = "00"
        '
        'Text_D5
        '
        Me.Text_D5.Location = New System.Drawing.Point(202, 63)
        Me.Text_D5.MaxLength = 2
        Me.Text_D5.Name = "Text_D5"
        Me.Text_D5.Size = New System.Drawing.Size(35, 23)
        Me.Text_D5.TabIndex = 1
        Me.Text_D5.Text = "00"
        '
        'Text_D1
        '
        Me.Text_D1.Location = New System.Drawing.Point(46, 63)
        Me.Text_D1.MaxLength = 2
        Me.Text_D1.Name = "Text_D1"
        Me.Text_D1.Size = New System.Drawing.Size(35, 23)
        Me.Text_D1.TabIndex = 1
        Me.Text_D1.Text = "00"
        '
        'Text_D4
        '
        Me.Text_D4.Location = New System.Drawing.Point(163, 63)
        Me.Text_D4.MaxLength = 2
        Me.Text_D4.Name = "Text_D4"
        Me.Text_D4.Size = New System.Drawing.Size(35, 23)
        Me.Text_D4.TabIndex = 1
        Me.Text_D4.Text = "00"
        '
        'Text_D0
        '
        Me.Text_D0.Location = New System.Drawing.Point(7, 63)
        Me.Text_D0.MaxLength = 2
        Me.Text_D0.Name = "Text_D0"
        Me.Text_D0.Size = New System.Drawing.Size(35, 23)
        Me.Text_D0.TabIndex = 1
        Me.Text_D0.Text = "00"
        '
        'Text_COBID
        '
        Me.Text_COBID.Location = New System.Drawing.Point(10, 19)
        Me.Text_COBID.MaxLength = 3
        Me.Text_COBID.Name = "Text_COBID"
        Me.Text_COBID.Size = New System.Drawing.Size(72, 23)
        Me.Text_COBID.TabIndex = 1
        Me.Text_COBID.Text = "201"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(88, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 19)
        Me.Label5.Text = "PDO Len"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 19)
        Me.Label4.Text = "PDO ID (h)"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(9, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(342, 19)
        Me.Label6.Text = "  D0      D1      D2     D3     D4     D5      D6     D7   (h)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Timer1
        '
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(354, 307)
        Me.Controls.Add(Me.Pal_PDO)
        Me.Controls.Add(Me.Btn_AddNode)
        Me.Controls.Add(Me.Btn_Remove)
        Me.Controls.Add(Me.Btn_Initial)
        Me.Controls.Add(Me.Btn_Shutdown)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Combo_Node)
        Me.Controls.Add(Me.Combo_Baud)
        Me.Controls.Add(Me.Combo_Slot)
        Me.Controls.Add(Me.Label2)
        Me.Name = "Form1"
        Me.Text = "PDO Protocol"
        Me.Pal_PDO.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_AddNode As System.Windows.Forms.Button
    Friend WithEvents Btn_Remove As System.Windows.Forms.Button
    Friend WithEvents Btn_Initial As System.Windows.Forms.Button
    Friend WithEvents Btn_Shutdown As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Combo_Node As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_Baud As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_Slot As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Pal_PDO As System.Windows.Forms.Panel
    Friend WithEvents Combo_PDOLen As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_PDORemote As System.Windows.Forms.Button
    Friend WithEvents Btn_PDOWrite As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Text_COBID As System.Windows.Forms.TextBox
    Friend WithEvents Text_D7 As System.Windows.Forms.TextBox
    Friend WithEvents Text_D3 As System.Windows.Forms.TextBox
    Friend WithEvents Text_D6 As System.Windows.Forms.TextBox
    Friend WithEvents Text_D2 As System.Windows.Forms.TextBox
    Friend WithEvents Text_D5 As System.Windows.Forms.TextBox
    Friend WithEvents Text_D1 As System.Windows.Forms.TextBox
    Friend WithEvents Text_D4 As System.Windows.Forms.TextBox
    Friend WithEvents Text_D0 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents List_PDOData As System.Windows.Forms.ListBox
    Friend WithEvents Btn_Clear As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
