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
        Me.components = New System.ComponentModel.Container()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.btnScan = New System.Windows.Forms.Button()
        Me.Msgs = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.txtDevID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtVolts0 = New System.Windows.Forms.TextBox()
        Me.txtVolts1 = New System.Windows.Forms.TextBox()
        Me.txtVolts2 = New System.Windows.Forms.TextBox()
        Me.txtVolts3 = New System.Windows.Forms.TextBox()
        Me.txtVolts4 = New System.Windows.Forms.TextBox()
        Me.txtDig0 = New System.Windows.Forms.TextBox()
        Me.txtDig1 = New System.Windows.Forms.TextBox()
        Me.txtDig2 = New System.Windows.Forms.TextBox()
        Me.txtDig3 = New System.Windows.Forms.TextBox()
        Me.txtDig4 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblScanChan = New System.Windows.Forms.Label()
        Me.lblChan0 = New System.Windows.Forms.Label()
        Me.lblChan1 = New System.Windows.Forms.Label()
        Me.lblChan2 = New System.Windows.Forms.Label()
        Me.lblChan3 = New System.Windows.Forms.Label()
        Me.lblChan4 = New System.Windows.Forms.Label()
        Me.comboScanChans = New System.Windows.Forms.ComboBox()
        Me.lblScanChans = New System.Windows.Forms.Label()
        Me.txtVolts7 = New System.Windows.Forms.TextBox()
        Me.lblChan7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDig7 = New System.Windows.Forms.TextBox()
        Me.lblMainChan = New System.Windows.Forms.Label()
        Me.comboMainChan = New System.Windows.Forms.ComboBox()
        Me.txtVolts5 = New System.Windows.Forms.TextBox()
        Me.txtVolts6 = New System.Windows.Forms.TextBox()
        Me.txtDig6 = New System.Windows.Forms.TextBox()
        Me.txtDig5 = New System.Windows.Forms.TextBox()
        Me.lblChan5 = New System.Windows.Forms.Label()
        Me.lblChan6 = New System.Windows.Forms.Label()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.comboRate = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnScanStop = New System.Windows.Forms.Button()
        Me.chkCalScan = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PanelWait = New System.Windows.Forms.Panel()
        Me.lblWait = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.txtBuffPoints = New System.Windows.Forms.TextBox()
        Me.btnPause = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtWaitLoops = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PanelWait.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnConnect
        '
        Me.btnConnect.BackColor = System.Drawing.SystemColors.Control
        Me.btnConnect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnConnect.Location = New System.Drawing.Point(0, 0)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(161, 29)
        Me.btnConnect.TabIndex = 33
        Me.btnConnect.Text = "I n i t i a l i z e   d e v i c e"
        Me.btnConnect.UseVisualStyleBackColor = False
        '
        'btnScan
        '
        Me.btnScan.BackColor = System.Drawing.SystemColors.Control
        Me.btnScan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnScan.Enabled = False
        Me.btnScan.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnScan.Location = New System.Drawing.Point(162, 10)
        Me.btnScan.Name = "btnScan"
        Me.btnScan.Size = New System.Drawing.Size(46, 27)
        Me.btnScan.TabIndex = 35
        Me.btnScan.Text = "Start"
        Me.btnScan.UseVisualStyleBackColor = False
        '
        'Msgs
        '
        Me.Msgs.Location = New System.Drawing.Point(12, 12)
        Me.Msgs.Multiline = True
        Me.Msgs.Name = "Msgs"
        Me.Msgs.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Msgs.Size = New System.Drawing.Size(257, 91)
        Me.Msgs.TabIndex = 34
        Me.Msgs.Text = "Replace the ID in the box with your device ID," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   and then press the " & _
            " button to initialize."
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Red
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.btnExit)
        Me.Panel4.Location = New System.Drawing.Point(207, 149)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(64, 33)
        Me.Panel4.TabIndex = 38
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.SystemColors.Control
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.ForeColor = System.Drawing.Color.Red
        Me.btnExit.Location = New System.Drawing.Point(0, 0)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(59, 28)
        Me.btnExit.TabIndex = 11
        Me.btnExit.Text = "e x i t"
        Me.btnExit.UseCompatibleTextRendering = True
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'txtDevID
        '
        Me.txtDevID.Location = New System.Drawing.Point(149, 114)
        Me.txtDevID.Name = "txtDevID"
        Me.txtDevID.Size = New System.Drawing.Size(41, 20)
        Me.txtDevID.TabIndex = 39
        Me.txtDevID.Text = "6129"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(128, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 17)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "ID:"
        Me.Label1.UseCompatibleTextRendering = True
        '
        'txtVolts0
        '
        Me.txtVolts0.Location = New System.Drawing.Point(321, 28)
        Me.txtVolts0.Name = "txtVolts0"
        Me.txtVolts0.Size = New System.Drawing.Size(76, 20)
        Me.txtVolts0.TabIndex = 44
        '
        'txtVolts1
        '
        Me.txtVolts1.Enabled = False
        Me.txtVolts1.Location = New System.Drawing.Point(321, 48)
        Me.txtVolts1.Name = "txtVolts1"
        Me.txtVolts1.Size = New System.Drawing.Size(76, 20)
        Me.txtVolts1.TabIndex = 45
        '
        'txtVolts2
        '
        Me.txtVolts2.Enabled = False
        Me.txtVolts2.Location = New System.Drawing.Point(321, 68)
        Me.txtVolts2.Name = "txtVolts2"
        Me.txtVolts2.Size = New System.Drawing.Size(76, 20)
        Me.txtVolts2.TabIndex = 46
        '
        'txtVolts3
        '
        Me.txtVolts3.Enabled = False
        Me.txtVolts3.Location = New System.Drawing.Point(321, 88)
        Me.txtVolts3.Name = "txtVolts3"
        Me.txtVolts3.Size = New System.Drawing.Size(76, 20)
        Me.txtVolts3.TabIndex = 47
        '
        'txtVolts4
        '
        Me.txtVolts4.Enabled = False
        Me.txtVolts4.Location = New System.Drawing.Point(321, 108)
        Me.txtVolts4.Name = "txtVolts4"
        Me.txtVolts4.Size = New System.Drawing.Size(76, 20)
        Me.txtVolts4.TabIndex = 48
        '
        'txtDig0
        '
        Me.txtDig0.Location = New System.Drawing.Point(403, 28)
        Me.txtDig0.Name = "txtDig0"
        Me.txtDig0.Size = New System.Drawing.Size(38, 20)
        Me.txtDig0.TabIndex = 49
        '
        'txtDig1
        '
        Me.txtDig1.Enabled = False
        Me.txtDig1.Location = New System.Drawing.Point(403, 48)
        Me.txtDig1.Name = "txtDig1"
        Me.txtDig1.Size = New System.Drawing.Size(38, 20)
        Me.txtDig1.TabIndex = 50
        '
        'txtDig2
        '
        Me.txtDig2.Enabled = False
        Me.txtDig2.Location = New System.Drawing.Point(403, 68)
        Me.txtDig2.Name = "txtDig2"
        Me.txtDig2.Size = New System.Drawing.Size(38, 20)
        Me.txtDig2.TabIndex = 51
        '
        'txtDig3
        '
        Me.txtDig3.Enabled = False
        Me.txtDig3.Location = New System.Drawing.Point(403, 88)
        Me.txtDig3.Name = "txtDig3"
        Me.txtDig3.Size = New System.Drawing.Size(38, 20)
        Me.txtDig3.TabIndex = 52
        '
        'txtDig4
        '
        Me.txtDig4.Enabled = False
        Me.txtDig4.Location = New System.Drawing.Point(403, 108)
        Me.txtDig4.Name = "txtDig4"
        Me.txtDig4.Size = New System.Drawing.Size(38, 20)
        Me.txtDig4.TabIndex = 53
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(318, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "volts:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(400, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "digin:"
        '
        'lblScanChan
        '
        Me.lblScanChan.AutoSize = True
        Me.lblScanChan.Location = New System.Drawing.Point(287, 12)
        Me.lblScanChan.Name = "lblScanChan"
        Me.lblScanChan.Size = New System.Drawing.Size(34, 13)
        Me.lblScanChan.TabIndex = 56
        Me.lblScanChan.Text = "chan:"
        '
        'lblChan0
        '
        Me.lblChan0.AutoSize = True
        Me.lblChan0.Location = New System.Drawing.Point(302, 31)
        Me.lblChan0.Name = "lblChan0"
        Me.lblChan0.Size = New System.Drawing.Size(16, 13)
        Me.lblChan0.TabIndex = 57
        Me.lblChan0.Text = "0:"
        '
        'lblChan1
        '
        Me.lblChan1.AutoSize = True
        Me.lblChan1.Enabled = False
        Me.lblChan1.Location = New System.Drawing.Point(302, 51)
        Me.lblChan1.Name = "lblChan1"
        Me.lblChan1.Size = New System.Drawing.Size(16, 13)
        Me.lblChan1.TabIndex = 58
        Me.lblChan1.Text = "1:"
        '
        'lblChan2
        '
        Me.lblChan2.AutoSize = True
        Me.lblChan2.Enabled = False
        Me.lblChan2.Location = New System.Drawing.Point(302, 71)
        Me.lblChan2.Name = "lblChan2"
        Me.lblChan2.Size = New System.Drawing.Size(16, 13)
        Me.lblChan2.TabIndex = 59
        Me.lblChan2.Text = "2:"
        '
        'lblChan3
        '
        Me.lblChan3.AutoSize = True
        Me.lblChan3.Enabled = False
        Me.lblChan3.Location = New System.Drawing.Point(302, 91)
        Me.lblChan3.Name = "lblChan3"
        Me.lblChan3.Size = New System.Drawing.Size(16, 13)
        Me.lblChan3.TabIndex = 60
        Me.lblChan3.Text = "3:"
        '
        'lblChan4
        '
        Me.lblChan4.AutoSize = True
        Me.lblChan4.Enabled = False
        Me.lblChan4.Location = New System.Drawing.Point(302, 111)
        Me.lblChan4.Name = "lblChan4"
        Me.lblChan4.Size = New System.Drawing.Size(16, 13)
        Me.lblChan4.TabIndex = 61
        Me.lblChan4.Text = "4:"
        '
        'comboScanChans
        '
        Me.comboScanChans.Enabled = False
        Me.comboScanChans.FormattingEnabled = True
        Me.comboScanChans.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
        Me.comboScanChans.Location = New System.Drawing.Point(122, 14)
        Me.comboScanChans.Name = "comboScanChans"
        Me.comboScanChans.Size = New System.Drawing.Size(35, 21)
        Me.comboScanChans.TabIndex = 62
        Me.comboScanChans.Text = "  1 "
        '
        'lblScanChans
        '
        Me.lblScanChans.AutoSize = True
        Me.lblScanChans.Enabled = False
        Me.lblScanChans.Location = New System.Drawing.Point(86, 16)
        Me.lblScanChans.Margin = New System.Windows.Forms.Padding(0)
        Me.lblScanChans.Name = "lblScanChans"
        Me.lblScanChans.Size = New System.Drawing.Size(34, 17)
        Me.lblScanChans.TabIndex = 64
        Me.lblScanChans.Text = "chans"
        Me.lblScanChans.UseCompatibleTextRendering = True
        '
        'txtVolts7
        '
        Me.txtVolts7.Enabled = False
        Me.txtVolts7.Location = New System.Drawing.Point(321, 168)
        Me.txtVolts7.Name = "txtVolts7"
        Me.txtVolts7.Size = New System.Drawing.Size(76, 20)
        Me.txtVolts7.TabIndex = 65
        '
        'lblChan7
        '
        Me.lblChan7.AutoSize = True
        Me.lblChan7.Enabled = False
        Me.lblChan7.Location = New System.Drawing.Point(302, 172)
        Me.lblChan7.Name = "lblChan7"
        Me.lblChan7.Size = New System.Drawing.Size(16, 13)
        Me.lblChan7.TabIndex = 66
        Me.lblChan7.Text = "7:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Enabled = False
        Me.Label8.Location = New System.Drawing.Point(316, 190)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(127, 13)
        Me.Label8.TabIndex = 67
        Me.Label8.Text = "( 7 is calibrating channel )"
        '
        'txtDig7
        '
        Me.txtDig7.Enabled = False
        Me.txtDig7.Location = New System.Drawing.Point(403, 168)
        Me.txtDig7.Name = "txtDig7"
        Me.txtDig7.Size = New System.Drawing.Size(38, 20)
        Me.txtDig7.TabIndex = 68
        '
        'lblMainChan
        '
        Me.lblMainChan.AutoSize = True
        Me.lblMainChan.Enabled = False
        Me.lblMainChan.Location = New System.Drawing.Point(202, 117)
        Me.lblMainChan.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMainChan.Name = "lblMainChan"
        Me.lblMainChan.Size = New System.Drawing.Size(32, 17)
        Me.lblMainChan.TabIndex = 70
        Me.lblMainChan.Text = "chan:"
        Me.lblMainChan.UseCompatibleTextRendering = True
        '
        'comboMainChan
        '
        Me.comboMainChan.Enabled = False
        Me.comboMainChan.FormattingEnabled = True
        Me.comboMainChan.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7"})
        Me.comboMainChan.Location = New System.Drawing.Point(234, 114)
        Me.comboMainChan.Name = "comboMainChan"
        Me.comboMainChan.Size = New System.Drawing.Size(35, 21)
        Me.comboMainChan.TabIndex = 69
        Me.comboMainChan.Text = " 0"
        '
        'txtVolts5
        '
        Me.txtVolts5.Enabled = False
        Me.txtVolts5.Location = New System.Drawing.Point(321, 128)
        Me.txtVolts5.Name = "txtVolts5"
        Me.txtVolts5.Size = New System.Drawing.Size(76, 20)
        Me.txtVolts5.TabIndex = 71
        '
        'txtVolts6
        '
        Me.txtVolts6.Enabled = False
        Me.txtVolts6.Location = New System.Drawing.Point(321, 148)
        Me.txtVolts6.Name = "txtVolts6"
        Me.txtVolts6.Size = New System.Drawing.Size(76, 20)
        Me.txtVolts6.TabIndex = 72
        '
        'txtDig6
        '
        Me.txtDig6.Enabled = False
        Me.txtDig6.Location = New System.Drawing.Point(403, 148)
        Me.txtDig6.Name = "txtDig6"
        Me.txtDig6.Size = New System.Drawing.Size(38, 20)
        Me.txtDig6.TabIndex = 73
        '
        'txtDig5
        '
        Me.txtDig5.Enabled = False
        Me.txtDig5.Location = New System.Drawing.Point(403, 128)
        Me.txtDig5.Name = "txtDig5"
        Me.txtDig5.Size = New System.Drawing.Size(38, 20)
        Me.txtDig5.TabIndex = 74
        '
        'lblChan5
        '
        Me.lblChan5.AutoSize = True
        Me.lblChan5.Enabled = False
        Me.lblChan5.Location = New System.Drawing.Point(302, 131)
        Me.lblChan5.Name = "lblChan5"
        Me.lblChan5.Size = New System.Drawing.Size(16, 13)
        Me.lblChan5.TabIndex = 75
        Me.lblChan5.Text = "5:"
        '
        'lblChan6
        '
        Me.lblChan6.AutoSize = True
        Me.lblChan6.Enabled = False
        Me.lblChan6.Location = New System.Drawing.Point(302, 151)
        Me.lblChan6.Name = "lblChan6"
        Me.lblChan6.Size = New System.Drawing.Size(16, 13)
        Me.lblChan6.TabIndex = 76
        Me.lblChan6.Text = "6:"
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Location = New System.Drawing.Point(10, 118)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(50, 17)
        Me.lblRate.TabIndex = 78
        Me.lblRate.Text = "devRate:"
        Me.ToolTip1.SetToolTip(Me.lblRate, "This is the internal data rate")
        Me.lblRate.UseCompatibleTextRendering = True
        '
        'comboRate
        '
        Me.comboRate.FormattingEnabled = True
        Me.comboRate.Items.AddRange(New Object() {"50", "100", "200", "400", "600", "1000"})
        Me.comboRate.Location = New System.Drawing.Point(58, 114)
        Me.comboRate.Name = "comboRate"
        Me.comboRate.Size = New System.Drawing.Size(49, 21)
        Me.comboRate.TabIndex = 79
        Me.comboRate.Text = "100"
        Me.ToolTip1.SetToolTip(Me.comboRate, "This is the internal data rate")
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnConnect)
        Me.Panel2.Location = New System.Drawing.Point(16, 149)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(166, 34)
        Me.Panel2.TabIndex = 81
        '
        'btnScanStop
        '
        Me.btnScanStop.BackColor = System.Drawing.SystemColors.Control
        Me.btnScanStop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnScanStop.Enabled = False
        Me.btnScanStop.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnScanStop.Location = New System.Drawing.Point(209, 10)
        Me.btnScanStop.Name = "btnScanStop"
        Me.btnScanStop.Size = New System.Drawing.Size(46, 27)
        Me.btnScanStop.TabIndex = 83
        Me.btnScanStop.Text = "Stop"
        Me.btnScanStop.UseVisualStyleBackColor = False
        '
        'chkCalScan
        '
        Me.chkCalScan.AutoSize = True
        Me.chkCalScan.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCalScan.Enabled = False
        Me.chkCalScan.Location = New System.Drawing.Point(6, 15)
        Me.chkCalScan.Margin = New System.Windows.Forms.Padding(0)
        Me.chkCalScan.Name = "chkCalScan"
        Me.chkCalScan.Size = New System.Drawing.Size(64, 18)
        Me.chkCalScan.TabIndex = 83
        Me.chkCalScan.Text = "calScan"
        Me.chkCalScan.UseCompatibleTextRendering = True
        Me.chkCalScan.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnScanStop)
        Me.GroupBox1.Controls.Add(Me.chkCalScan)
        Me.GroupBox1.Controls.Add(Me.btnScan)
        Me.GroupBox1.Controls.Add(Me.comboScanChans)
        Me.GroupBox1.Controls.Add(Me.lblScanChans)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 186)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(259, 41)
        Me.GroupBox1.TabIndex = 84
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " scan "
        '
        'PanelWait
        '
        Me.PanelWait.Controls.Add(Me.lblWait)
        Me.PanelWait.Location = New System.Drawing.Point(16, 299)
        Me.PanelWait.Name = "PanelWait"
        Me.PanelWait.Size = New System.Drawing.Size(271, 173)
        Me.PanelWait.TabIndex = 85
        '
        'lblWait
        '
        Me.lblWait.AutoSize = True
        Me.lblWait.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWait.ForeColor = System.Drawing.Color.Blue
        Me.lblWait.Location = New System.Drawing.Point(24, 39)
        Me.lblWait.Name = "lblWait"
        Me.lblWait.Size = New System.Drawing.Size(97, 20)
        Me.lblWait.TabIndex = 0
        Me.lblWait.Text = "W a i t .  .  .  ."
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(521, 123)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(41, 20)
        Me.TextBox1.TabIndex = 34
        '
        'txtBuffPoints
        '
        Me.txtBuffPoints.Location = New System.Drawing.Point(93, 237)
        Me.txtBuffPoints.Name = "txtBuffPoints"
        Me.txtBuffPoints.ReadOnly = True
        Me.txtBuffPoints.Size = New System.Drawing.Size(36, 20)
        Me.txtBuffPoints.TabIndex = 86
        '
        'btnPause
        '
        Me.btnPause.BackColor = System.Drawing.SystemColors.Control
        Me.btnPause.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPause.Enabled = False
        Me.btnPause.ForeColor = System.Drawing.Color.Blue
        Me.btnPause.Location = New System.Drawing.Point(169, 234)
        Me.btnPause.Name = "btnPause"
        Me.btnPause.Size = New System.Drawing.Size(102, 26)
        Me.btnPause.TabIndex = 87
        Me.btnPause.Text = "pause data read"
        Me.btnPause.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 240)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 88
        Me.Label2.Text = "points in buffer:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(277, 209)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(178, 52)
        Me.Label3.TabIndex = 89
        Me.Label3.Text = "The pause button does not pause" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the scan. It only pauses the reading " & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of the data, so the buffer can fill." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Used " & _
            "to test correct buffer handling."
        '
        'txtWaitLoops
        '
        Me.txtWaitLoops.Location = New System.Drawing.Point(129, 237)
        Me.txtWaitLoops.Name = "txtWaitLoops"
        Me.txtWaitLoops.ReadOnly = True
        Me.txtWaitLoops.Size = New System.Drawing.Size(37, 20)
        Me.txtWaitLoops.TabIndex = 90
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(459, 270)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PanelWait)
        Me.Controls.Add(Me.btnPause)
        Me.Controls.Add(Me.txtBuffPoints)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.comboMainChan)
        Me.Controls.Add(Me.txtDevID)
        Me.Controls.Add(Me.comboRate)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.lblChan6)
        Me.Controls.Add(Me.lblChan5)
        Me.Controls.Add(Me.txtDig5)
        Me.Controls.Add(Me.txtDig6)
        Me.Controls.Add(Me.txtVolts6)
        Me.Controls.Add(Me.txtVolts5)
        Me.Controls.Add(Me.lblMainChan)
        Me.Controls.Add(Me.txtDig7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblChan7)
        Me.Controls.Add(Me.txtVolts7)
        Me.Controls.Add(Me.lblChan4)
        Me.Controls.Add(Me.lblChan3)
        Me.Controls.Add(Me.lblChan2)
        Me.Controls.Add(Me.lblChan1)
        Me.Controls.Add(Me.lblChan0)
        Me.Controls.Add(Me.lblScanChan)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtDig4)
        Me.Controls.Add(Me.txtDig3)
        Me.Controls.Add(Me.txtDig2)
        Me.Controls.Add(Me.txtDig1)
        Me.Controls.Add(Me.txtDig0)
        Me.Controls.Add(Me.txtVolts4)
        Me.Controls.Add(Me.txtVolts3)
        Me.Controls.Add(Me.txtVolts2)
        Me.Controls.Add(Me.txtVolts1)
        Me.Controls.Add(Me.txtVolts0)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Msgs)
        Me.Controls.Add(Me.txtWaitLoops)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Model 30x   old DLL usage example    ( 12-8-08 )"
        Me.Panel4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PanelWait.ResumeLayout(False)
        Me.PanelWait.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnScan As System.Windows.Forms.Button
    Friend WithEvents Msgs As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtDevID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtVolts0 As System.Windows.Forms.TextBox
    Friend WithEvents txtVolts1 As System.Windows.Forms.TextBox
    Friend WithEvents txtVolts2 As System.Windows.Forms.TextBox
    Friend WithEvents txtVolts3 As System.Windows.Forms.TextBox
    Friend WithEvents txtVolts4 As System.Windows.Forms.TextBox
    Friend WithEvents txtDig0 As System.Windows.Forms.TextBox
    Friend WithEvents txtDig1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDig2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDig3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDig4 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblScanChan As System.Windows.Forms.Label
    Friend WithEvents lblChan0 As System.Windows.Forms.Label
    Friend WithEvents lblChan1 As System.Windows.Forms.Label
    Friend WithEvents lblChan2 As System.Windows.Forms.Label
    Friend WithEvents lblChan3 As System.Windows.Forms.Label
    Friend WithEvents lblChan4 As System.Windows.Forms.Label
    Friend WithEvents comboScanChans As System.Windows.Forms.ComboBox
    Friend WithEvents lblScanChans As System.Windows.Forms.Label
    Friend WithEvents txtVolts7 As System.Windows.Forms.TextBox
    Friend WithEvents lblChan7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDig7 As System.Windows.Forms.TextBox
    Friend WithEvents lblMainChan As System.Windows.Forms.Label
    Friend WithEvents comboMainChan As System.Windows.Forms.ComboBox
    Friend WithEvents txtVolts5 As System.Windows.Forms.TextBox
    Friend WithEvents txtVolts6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDig6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDig5 As System.Windows.Forms.TextBox
    Friend WithEvents lblChan5 As System.Windows.Forms.Label
    Friend WithEvents lblChan6 As System.Windows.Forms.Label
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents comboRate As System.Windows.Forms.ComboBox
    Friend WithEvents btnScanStop As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chkCalScan As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PanelWait As System.Windows.Forms.Panel
    Friend WithEvents lblWait As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtBuffPoints As System.Windows.Forms.TextBox
    Friend WithEvents btnPause As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtWaitLoops As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
