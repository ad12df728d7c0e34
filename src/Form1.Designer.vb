<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Designer variable used to keep track of non-visual components.
	''' </summary>
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' Disposes resources used by the form.
	''' </summary>
	''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If components IsNot Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	''' <summary>
	''' This method is required for Windows Forms designer support.
	''' Do not change the method contents inside the source code editor. The Forms designer might
	''' not be able to load this method if it was changed manually.
	''' </summary>
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(Form1))
		Me.btnGetWDT = New System.Windows.Forms.Button
		Me.btnReadSafe = New System.Windows.Forms.Button
		Me.btnReadPower = New System.Windows.Forms.Button
		Me.label4 = New System.Windows.Forms.Label
		Me.btnCfgWDT = New System.Windows.Forms.Button
		Me.btnWrite = New System.Windows.Forms.Button
		Me.btnRestWDT = New System.Windows.Forms.Button
		Me.btnClose = New System.Windows.Forms.Button
		Me.btnOpen = New System.Windows.Forms.Button
		Me.btnClear = New System.Windows.Forms.Button
		Me.txtAddress = New System.Windows.Forms.TextBox
		Me.btnRead = New System.Windows.Forms.Button
		Me.panel1 = New System.Windows.Forms.Panel
		Me.labWTDTimeout = New System.Windows.Forms.Label
		Me.btnWriteSafe = New System.Windows.Forms.Button
		Me.txtbWTDTimeout = New System.Windows.Forms.TextBox
		Me.btnRefreshWDT = New System.Windows.Forms.Button
		Me.btnWritePower = New System.Windows.Forms.Button
		Me.cmbBaudRate = New System.Windows.Forms.ComboBox
		Me.txtRead = New System.Windows.Forms.TextBox
		Me.label5 = New System.Windows.Forms.Label
		Me.label1 = New System.Windows.Forms.Label
		Me.label2 = New System.Windows.Forms.Label
		Me.txtValue = New System.Windows.Forms.TextBox
		Me.label3 = New System.Windows.Forms.Label
		Me.txtChannels = New System.Windows.Forms.TextBox
		Me.cmbCOMPort = New System.Windows.Forms.ComboBox
		Me.Button1 = New System.Windows.Forms.Button
		Me.Button2 = New System.Windows.Forms.Button
		Me.Button3 = New System.Windows.Forms.Button
		Me.Button4 = New System.Windows.Forms.Button
		Me.Button5 = New System.Windows.Forms.Button
		Me.Button6 = New System.Windows.Forms.Button
		Me.Button7 = New System.Windows.Forms.Button
		Me.textBox2 = New System.Windows.Forms.TextBox
		Me.panel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'btnGetWDT
		'
		Me.btnGetWDT.Location = New System.Drawing.Point(131, 156)
		Me.btnGetWDT.Name = "btnGetWDT"
		Me.btnGetWDT.Size = New System.Drawing.Size(113, 39)
		Me.btnGetWDT.TabIndex = 57
		Me.btnGetWDT.Text = "Get WDT Config"
		'
		'btnReadSafe
		'
		Me.btnReadSafe.Location = New System.Drawing.Point(264, 131)
		Me.btnReadSafe.Name = "btnReadSafe"
		Me.btnReadSafe.Size = New System.Drawing.Size(157, 39)
		Me.btnReadSafe.TabIndex = 54
		Me.btnReadSafe.Text = "Read Safe ValueDO"
		'
		'btnReadPower
		'
		Me.btnReadPower.Location = New System.Drawing.Point(264, 20)
		Me.btnReadPower.Name = "btnReadPower"
		Me.btnReadPower.Size = New System.Drawing.Size(157, 39)
		Me.btnReadPower.TabIndex = 53
		Me.btnReadPower.Text = "Read PowerOn ValueDO"
		'
		'label4
		'
		Me.label4.Location = New System.Drawing.Point(17, 43)
		Me.label4.Name = "label4"
		Me.label4.Size = New System.Drawing.Size(100, 20)
		Me.label4.Text = "Baud Rate"
		'
		'btnCfgWDT
		'
		Me.btnCfgWDT.Location = New System.Drawing.Point(3, 156)
		Me.btnCfgWDT.Name = "btnCfgWDT"
		Me.btnCfgWDT.Size = New System.Drawing.Size(113, 39)
		Me.btnCfgWDT.TabIndex = 48
		Me.btnCfgWDT.Text = "Config WDT"
		'
		'btnWrite
		'
		Me.btnWrite.Location = New System.Drawing.Point(3, 3)
		Me.btnWrite.Name = "btnWrite"
		Me.btnWrite.Size = New System.Drawing.Size(118, 37)
		Me.btnWrite.TabIndex = 29
		Me.btnWrite.Text = "Write DO"
		'
		'btnRestWDT
		'
		Me.btnRestWDT.Location = New System.Drawing.Point(3, 201)
		Me.btnRestWDT.Name = "btnRestWDT"
		Me.btnRestWDT.Size = New System.Drawing.Size(113, 39)
		Me.btnRestWDT.TabIndex = 47
		Me.btnRestWDT.Text = "Reset WDT"
		'
		'btnClose
		'
		Me.btnClose.Location = New System.Drawing.Point(294, 103)
		Me.btnClose.Name = "btnClose"
		Me.btnClose.Size = New System.Drawing.Size(118, 37)
		Me.btnClose.TabIndex = 88
		Me.btnClose.Text = "Close"
		'
		'btnOpen
		'
		Me.btnOpen.Location = New System.Drawing.Point(294, 58)
		Me.btnOpen.Name = "btnOpen"
		Me.btnOpen.Size = New System.Drawing.Size(118, 37)
		Me.btnOpen.TabIndex = 87
		Me.btnOpen.Text = "Open"
		'
		'btnClear
		'
		Me.btnClear.Location = New System.Drawing.Point(3, 46)
		Me.btnClear.Name = "btnClear"
		Me.btnClear.Size = New System.Drawing.Size(118, 37)
		Me.btnClear.TabIndex = 30
		Me.btnClear.Text = "Clear"
		'
		'txtAddress
		'
		Me.txtAddress.Location = New System.Drawing.Point(145, 69)
		Me.txtAddress.Name = "txtAddress"
		Me.txtAddress.Size = New System.Drawing.Size(118, 23)
		Me.txtAddress.TabIndex = 86
		Me.txtAddress.Text = "00"
		'
		'btnRead
		'
		Me.btnRead.Location = New System.Drawing.Point(131, 3)
		Me.btnRead.Name = "btnRead"
		Me.btnRead.Size = New System.Drawing.Size(118, 37)
		Me.btnRead.TabIndex = 31
		Me.btnRead.Text = "Read DO"
		'
		'panel1
		'
		Me.panel1.Controls.Add(Me.Button1)
		Me.panel1.Controls.Add(Me.Button2)
		Me.panel1.Controls.Add(Me.Button3)
		Me.panel1.Controls.Add(Me.Button4)
		Me.panel1.Controls.Add(Me.Button5)
		Me.panel1.Controls.Add(Me.Button6)
		Me.panel1.Controls.Add(Me.Button7)
		Me.panel1.Controls.Add(Me.btnGetWDT)
		Me.panel1.Controls.Add(Me.btnReadSafe)
		Me.panel1.Controls.Add(Me.btnReadPower)
		Me.panel1.Controls.Add(Me.btnCfgWDT)
		Me.panel1.Controls.Add(Me.btnWrite)
		Me.panel1.Controls.Add(Me.btnRestWDT)
		Me.panel1.Controls.Add(Me.btnClear)
		Me.panel1.Controls.Add(Me.btnRead)
		Me.panel1.Controls.Add(Me.labWTDTimeout)
		Me.panel1.Controls.Add(Me.btnWriteSafe)
		Me.panel1.Controls.Add(Me.txtbWTDTimeout)
		Me.panel1.Controls.Add(Me.btnRefreshWDT)
		Me.panel1.Controls.Add(Me.btnWritePower)
		Me.panel1.Location = New System.Drawing.Point(14, 195)
		Me.panel1.Name = "panel1"
		Me.panel1.Size = New System.Drawing.Size(727, 246)
		'
		'labWTDTimeout
		'
		Me.labWTDTimeout.Location = New System.Drawing.Point(3, 101)
		Me.labWTDTimeout.Name = "labWTDTimeout"
		Me.labWTDTimeout.Size = New System.Drawing.Size(125, 25)
		Me.labWTDTimeout.Text = "WTDTimeout (0.1s)"
		'
		'btnWriteSafe
		'
		Me.btnWriteSafe.Location = New System.Drawing.Point(264, 176)
		Me.btnWriteSafe.Name = "btnWriteSafe"
		Me.btnWriteSafe.Size = New System.Drawing.Size(157, 39)
		Me.btnWriteSafe.TabIndex = 32
		Me.btnWriteSafe.Text = "Write Safe ValueDO"
		'
		'txtbWTDTimeout
		'
		Me.txtbWTDTimeout.Location = New System.Drawing.Point(131, 100)
		Me.txtbWTDTimeout.Name = "txtbWTDTimeout"
		Me.txtbWTDTimeout.Size = New System.Drawing.Size(113, 23)
		Me.txtbWTDTimeout.TabIndex = 39
		Me.txtbWTDTimeout.Text = "50"
		'
		'btnRefreshWDT
		'
		Me.btnRefreshWDT.Location = New System.Drawing.Point(131, 201)
		Me.btnRefreshWDT.Name = "btnRefreshWDT"
		Me.btnRefreshWDT.Size = New System.Drawing.Size(113, 39)
		Me.btnRefreshWDT.TabIndex = 33
		Me.btnRefreshWDT.Text = "Refresh WTD"
		'
		'btnWritePower
		'
		Me.btnWritePower.Location = New System.Drawing.Point(264, 65)
		Me.btnWritePower.Name = "btnWritePower"
		Me.btnWritePower.Size = New System.Drawing.Size(157, 39)
		Me.btnWritePower.TabIndex = 34
		Me.btnWritePower.Text = "Write PowerOn ValueDO"
		'
		'cmbBaudRate
		'
		Me.cmbBaudRate.Items.Add("115200")
		Me.cmbBaudRate.Items.Add("9600")
		Me.cmbBaudRate.Location = New System.Drawing.Point(145, 42)
		Me.cmbBaudRate.Name = "cmbBaudRate"
		Me.cmbBaudRate.Size = New System.Drawing.Size(118, 23)
		Me.cmbBaudRate.TabIndex = 85
		'
		'txtRead
		'
		Me.txtRead.Location = New System.Drawing.Point(17, 150)
		Me.txtRead.Multiline = True
		Me.txtRead.Name = "txtRead"
		Me.txtRead.Size = New System.Drawing.Size(246, 39)
		Me.txtRead.TabIndex = 84
		'
		'label5
		'
		Me.label5.Location = New System.Drawing.Point(17, 70)
		Me.label5.Name = "label5"
		Me.label5.Size = New System.Drawing.Size(100, 20)
		Me.label5.Text = "Address"
		'
		'label1
		'
		Me.label1.Location = New System.Drawing.Point(17, 14)
		Me.label1.Name = "label1"
		Me.label1.Size = New System.Drawing.Size(81, 25)
		Me.label1.Text = "COM Port"
		'
		'label2
		'
		Me.label2.Location = New System.Drawing.Point(17, 98)
		Me.label2.Name = "label2"
		Me.label2.Size = New System.Drawing.Size(96, 25)
		Me.label2.Text = "Total Channels"
		'
		'txtValue
		'
		Me.txtValue.Location = New System.Drawing.Point(145, 123)
		Me.txtValue.Name = "txtValue"
		Me.txtValue.Size = New System.Drawing.Size(118, 23)
		Me.txtValue.TabIndex = 83
		Me.txtValue.Text = "ffff"
		'
		'label3
		'
		Me.label3.Location = New System.Drawing.Point(17, 123)
		Me.label3.Name = "label3"
		Me.label3.Size = New System.Drawing.Size(96, 25)
		Me.label3.Text = "DO Value(Hex)"
		'
		'txtChannels
		'
		Me.txtChannels.Location = New System.Drawing.Point(145, 96)
		Me.txtChannels.Name = "txtChannels"
		Me.txtChannels.Size = New System.Drawing.Size(118, 23)
		Me.txtChannels.TabIndex = 82
		Me.txtChannels.Text = "16"
		'
		'cmbCOMPort
		'
		Me.cmbCOMPort.Items.Add("COM0")
		Me.cmbCOMPort.Items.Add("COM1")
		Me.cmbCOMPort.Items.Add("COM2")
		Me.cmbCOMPort.Items.Add("COM3")
		Me.cmbCOMPort.Items.Add("COM4")
		Me.cmbCOMPort.Items.Add("COM5")
		Me.cmbCOMPort.Location = New System.Drawing.Point(145, 15)
		Me.cmbCOMPort.Name = "cmbCOMPort"
		Me.cmbCOMPort.Size = New System.Drawing.Size(118, 23)
		Me.cmbCOMPort.TabIndex = 81
		'
		'Button1
		'
		Me.Button1.ForeColor = System.Drawing.Color.Blue
		Me.Button1.Location = New System.Drawing.Point(560, 154)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(157, 39)
		Me.Button1.TabIndex = 65
		Me.Button1.Text = "Read Safe ValueDO"
		'
		'Button2
		'
		Me.Button2.ForeColor = System.Drawing.Color.Blue
		Me.Button2.Location = New System.Drawing.Point(560, 43)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(157, 39)
		Me.Button2.TabIndex = 64
		Me.Button2.Text = "Read PowerOn ValueDO"
		'
		'Button3
		'
		Me.Button3.ForeColor = System.Drawing.Color.Blue
		Me.Button3.Location = New System.Drawing.Point(436, 90)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(118, 37)
		Me.Button3.TabIndex = 59
		Me.Button3.Text = "Write DO"
		'
		'Button4
		'
		Me.Button4.ForeColor = System.Drawing.Color.Blue
		Me.Button4.Location = New System.Drawing.Point(436, 133)
		Me.Button4.Name = "Button4"
		Me.Button4.Size = New System.Drawing.Size(118, 37)
		Me.Button4.TabIndex = 60
		Me.Button4.Text = "Clear"
		'
		'Button5
		'
		Me.Button5.ForeColor = System.Drawing.Color.Blue
		Me.Button5.Location = New System.Drawing.Point(436, 178)
		Me.Button5.Name = "Button5"
		Me.Button5.Size = New System.Drawing.Size(118, 37)
		Me.Button5.TabIndex = 61
		Me.Button5.Text = "Read DO"
		'
		'Button6
		'
		Me.Button6.ForeColor = System.Drawing.Color.Blue
		Me.Button6.Location = New System.Drawing.Point(560, 199)
		Me.Button6.Name = "Button6"
		Me.Button6.Size = New System.Drawing.Size(157, 39)
		Me.Button6.TabIndex = 62
		Me.Button6.Text = "Write Safe ValueDO"
		'
		'Button7
		'
		Me.Button7.ForeColor = System.Drawing.Color.Blue
		Me.Button7.Location = New System.Drawing.Point(560, 88)
		Me.Button7.Name = "Button7"
		Me.Button7.Size = New System.Drawing.Size(157, 39)
		Me.Button7.TabIndex = 63
		Me.Button7.Text = "Write PowerOn ValueDO"
		'
		'textBox2
		'
		Me.textBox2.Location = New System.Drawing.Point(441, 3)
		Me.textBox2.Multiline = True
		Me.textBox2.Name = "textBox2"
		Me.textBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.textBox2.Size = New System.Drawing.Size(300, 229)
		Me.textBox2.TabIndex = 94
		Me.textBox2.Text = resources.GetString("textBox2.Text")
		'
		'Form1
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoScroll = True
		Me.ClientSize = New System.Drawing.Size(752, 455)
		Me.Controls.Add(Me.textBox2)
		Me.Controls.Add(Me.label4)
		Me.Controls.Add(Me.btnClose)
		Me.Controls.Add(Me.btnOpen)
		Me.Controls.Add(Me.txtAddress)
		Me.Controls.Add(Me.panel1)
		Me.Controls.Add(Me.cmbBaudRate)
		Me.Controls.Add(Me.txtRead)
		Me.Controls.Add(Me.label5)
		Me.Controls.Add(Me.label1)
		Me.Controls.Add(Me.label2)
		Me.Controls.Add(Me.txtValue)
		Me.Controls.Add(Me.label3)
		Me.Controls.Add(Me.txtChannels)
		Me.Controls.Add(Me.cmbCOMPort)
		Me.Name = "Form1"
		Me.Text = "7k_do_poweron_safe"
		Me.panel1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Private WithEvents btnGetWDT As System.Windows.Forms.Button
	Private WithEvents btnReadSafe As System.Windows.Forms.Button
	Private WithEvents btnReadPower As System.Windows.Forms.Button
	Private WithEvents label4 As System.Windows.Forms.Label
	Private WithEvents btnCfgWDT As System.Windows.Forms.Button
	Private WithEvents btnWrite As System.Windows.Forms.Button
	Private WithEvents btnRestWDT As System.Windows.Forms.Button
	Private WithEvents btnClose As System.Windows.Forms.Button
	Private WithEvents btnOpen As System.Windows.Forms.Button
	Private WithEvents btnClear As System.Windows.Forms.Button
	Private WithEvents txtAddress As System.Windows.Forms.TextBox
	Private WithEvents btnRead As System.Windows.Forms.Button
	Private WithEvents panel1 As System.Windows.Forms.Panel
	Private WithEvents labWTDTimeout As System.Windows.Forms.Label
	Private WithEvents btnWriteSafe As System.Windows.Forms.Button
	Private WithEvents txtbWTDTimeout As System.Windows.Forms.TextBox
	Private WithEvents btnRefreshWDT As System.Windows.Forms.Button
	Private WithEvents btnWritePower As System.Windows.Forms.Button
	Private WithEvents cmbBaudRate As System.Windows.Forms.ComboBox
	Private WithEvents txtRead As System.Windows.Forms.TextBox
	Private WithEvents label5 As System.Windows.Forms.Label
	Private WithEvents label1 As System.Windows.Forms.Label
	Private WithEvents label2 As System.Windows.Forms.Label
	Private WithEvents txtValue As System.Windows.Forms.TextBox
	Private WithEvents label3 As System.Windows.Forms.Label
	Private WithEvents txtChannels As System.Windows.Forms.TextBox
	Private WithEvents cmbCOMPort As System.Windows.Forms.ComboBox
	Private WithEvents Button1 As System.Windows.Forms.Button
	Private WithEvents Button2 As System.Windows.Forms.Button
	Private WithEvents Button3 As System.Windows.Forms.Button
	Private WithEvents Button4 As System.Windows.Forms.Button
	Private WithEvents Button5 As System.Windows.Forms.Button
	Private WithEvents Button6 As System.Windows.Forms.Button
	Private WithEvents Button7 As System.Windows.Forms.Button
	Private WithEvents textBox2 As System.Windows.Forms.TextBox
End Class
