' Lets a user open a serial port through the PACNET UART class, then read and write a module's
' digital outputs, power-on and safe values and watchdog settings through PAC_IO. Open and Close
' switch panel1 and the two port buttons on and off together. Each I/O handler first calls
' GetTextValue to refresh the shared address, value and channel fields from the text boxes, then
' passes hPort and those fields to one PAC_IO call. A False result is reported by reading
' ErrHandling.GetLastError and showing it as an ErrCode name plus a hex number. Read handlers then
' print their result into txtRead in lowercase hex, and Button1 to Button7 repeat the DO, power-on
' and safe operations with the _MF forms of the same calls.
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports PACNET

''' <summary>
''' Description of Form1.
''' </summary>
Partial Public Class Form1
	Public Sub New()
		'
		' The InitializeComponent() call is required for Windows Forms designer support.
		'
		InitializeComponent()
	End Sub


	''' <summary>
	''' Written only by GetTextValue and read by a handler right after it, so they always hold what
	''' was typed at the most recent click.
	''' </summary>
	Private iAddress, iTotalCh As Integer
	Private lDO_Value As UInteger
	''' <summary>
	''' Stays IntPtr.Zero until Open succeeds. panel1 stays disabled until then, so no I/O
	''' call can run before it.
	''' </summary>
	Private hPort As IntPtr = IntPtr.Zero

	''' <summary>
	''' Parses all three boxes on every call, even ones the caller will not use, so a bad entry in
	''' any box blocks every I/O button. Convert throws FormatException for non-numeric text and
	''' OverflowException for out-of-range text; nothing here catches either, so the handler stops
	''' before reaching PAC_IO.
	''' </summary>
	Private Sub GetTextValue()
		' The typed number is passed through PAC_IO.PAC_REMOTE_IO, and the handlers use that
		' returned value, not the raw entry, as the module address.
		iAddress = PAC_IO.PAC_REMOTE_IO(Convert.ToInt32(txtAddress.Text))
		' Parsed as base 16, so "FF" gives 255 and "1F" gives 31; anything above FFFFFFFF throws
		' OverflowException.
		lDO_Value = Convert.ToUInt32(txtValue.Text, 16)
		' Channel count is decimal, unlike the value box.
		iTotalCh = Convert.ToInt32(txtChannels.Text)
	End Sub


	Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpen.Click
		Dim code As UInteger

		' The argument is "port,baud", for example "COM3,9600". Enabling panel1 here is the
		' only thing that unlocks the I/O buttons, and a failed open leaves them locked.
		hPort = UART.Open(cmbCOMPort.Text + "," + cmbBaudRate.Text)
		' IntPtr.Zero is the failure signal, and the early Return leaves the buttons and panel1
		' unchanged.
		If hPort = IntPtr.Zero Then
			code = ErrHandling.GetLastError()
			' Casting to ErrCode prints the member name; a code with no matching member prints as
			' plain decimal digits. For code 16 the message ends with "Error Code: 0x10". Every
			' handler builds the same message.
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
			Return
		End If

		btnOpen.Enabled = False
		btnClose.Enabled = True
		panel1.Enabled = True
	End Sub

	Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
		' Closes whatever handle hPort holds; relocking panel1 keeps the I/O buttons unusable
		' until the next successful open.
		UART.Close(hPort)
		btnOpen.Enabled = True
		btnClose.Enabled = False
		panel1.Enabled = False
	End Sub

	Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWrite.Click
		Dim code As UInteger
		Dim bErr As Boolean

		GetTextValue()

		bErr = PAC_IO.WriteDO(hPort, iAddress, iTotalCh, lDO_Value)
		If Not bErr Then
			code = ErrHandling.GetLastError()
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
		End If
	End Sub

	Private Sub btnRead_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRead.Click
		Dim code As UInteger
		Dim bErr As Boolean
		Dim lValue As UInteger = 0

		GetTextValue()

		' lValue starts at 0 and is handed to ReadDO to receive the output state.
		bErr = PAC_IO.ReadDO(hPort, iAddress, iTotalCh, lValue)
		If Not bErr Then
			code = ErrHandling.GetLastError()
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
		End If

		' Runs whether or not the read succeeded, so after a failure the box shows lValue as it
		' stands. "x" gives lowercase hex, so 255 appears as "ReadDO(HEX): ff".
		txtRead.Text = "ReadDO(HEX): " + lValue.ToString("x")
	End Sub

	Private Sub btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClear.Click
		Dim code As UInteger
		Dim bErr As Boolean

		GetTextValue()

		' Sends 0 for the typed channel count in place of lDO_Value, though txtValue must still
		' parse in GetTextValue.
		bErr = PAC_IO.WriteDO(hPort, iAddress, iTotalCh, 0)
		If Not bErr Then
			code = ErrHandling.GetLastError()
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
		End If
		' The value box is reset even when the write failed.
		txtValue.Text = "0"
	End Sub

	Private Sub btnCfgWDT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCfgWDT.Click
		Dim code As UInteger
		Dim bErr As Boolean
		Dim lTimeOut As Integer = 0

		GetTextValue()

		' The timeout box is read separately, as decimal, and only this handler uses it.
		lTimeOut = Convert.ToInt32(txtbWTDTimeout.Text)

		' The second and fifth arguments are fixed at 1 and 0; only the address and timeout come
		' from the form.
		bErr = PAC_IO.SetModuleWDTConfig(hPort, iAddress, 1, lTimeOut, 0)

		If Not bErr Then
			code = ErrHandling.GetLastError()
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
		End If

	End Sub


	Private Sub btnGetWDT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGetWDT.Click

		Dim code As UInteger
		Dim bErr As Boolean
		Dim lTimeOut, lIndex As Integer
		Dim dwModuleType As Short

		lTimeOut = 0
		lIndex = 0
		dwModuleType = 0

		GetTextValue()

		' dwModuleType and lIndex are passed along, but only lTimeOut is shown afterwards.
		bErr = PAC_IO.GetModuleWDTConfig(hPort, iAddress, dwModuleType, lTimeOut, lIndex)

		If Not bErr Then
			code = ErrHandling.GetLastError()
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
		End If

		' Written even after a failed call, when it shows 0 unless the call set it.
		txtbWTDTimeout.Text = lTimeOut.ToString()

	End Sub

	Private Sub btnRestWDT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRestWDT.Click

		Dim code As UInteger
		Dim bErr As Boolean
		GetTextValue()

		' Only the address is used here; channels and value are parsed but not sent.
		bErr = PAC_IO.ResetModuleWDT(hPort, iAddress)

		If Not bErr Then
			code = ErrHandling.GetLastError()
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
		End If

	End Sub

	Private Sub btnRefreshWDT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefreshWDT.Click

		Dim code As UInteger
		Dim bErr As Boolean

		GetTextValue()

		bErr = PAC_IO.RefreshModuleWDT(hPort, iAddress)

		If Not bErr Then
			code = ErrHandling.GetLastError()
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
		End If

	End Sub

	Private Sub btnReadPower_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReadPower.Click

		Dim code As UInteger
		Dim bErr As Boolean
		Dim lValue As UInteger = 0

		GetTextValue()

		' Same read pattern as btnRead, printed with its own label in txtRead.
		bErr = PAC_IO.ReadModulePowerOnValueDO(hPort, iAddress, iTotalCh, lValue)

		If Not bErr Then
			code = ErrHandling.GetLastError()
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
		End If

		txtRead.Text = "Read PowerOn ValueDO(HEX): " + lValue.ToString("x")

	End Sub

	Private Sub btnWritePower_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWritePower.Click

		Dim code As UInteger
		Dim bErr As Boolean

		GetTextValue()

		' Sends the typed hex value as the power-on value for the given channel count.
		bErr = PAC_IO.WriteModulePowerOnValueDO(hPort, iAddress, iTotalCh, lDO_Value)

		If Not bErr Then
			code = ErrHandling.GetLastError()
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
		End If
	End Sub

	Private Sub btnReadSafe_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReadSafe.Click

		Dim code As UInteger
		Dim bErr As Boolean
		Dim lValue As UInteger = 0

		GetTextValue()

		bErr = PAC_IO.ReadModuleSafeValueDO(hPort, iAddress, iTotalCh, lValue)

		If Not bErr Then
			code = ErrHandling.GetLastError()
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
		End If

		txtRead.Text = "Read Safe ValueDO(HEX): " + lValue.ToString("x")

	End Sub

	Private Sub btnWriteSafe_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWriteSafe.Click

		Dim code As UInteger
		Dim bErr As Boolean

		GetTextValue()

		' Sends the typed hex value as the safe value for the given channel count.
		bErr = PAC_IO.WriteModuleSafeValueDO(hPort, iAddress, iTotalCh, lDO_Value)

		If Not bErr Then
			code = ErrHandling.GetLastError()
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
		End If

	End Sub

	Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
		' Setting SelectedIndex needs at least four port items and two baud items in the designer
		' lists, otherwise ArgumentOutOfRangeException is thrown; these pick the fourth and second
		' entries.
		cmbCOMPort.SelectedIndex = 3
		cmbBaudRate.SelectedIndex = 1
		' Starts locked, so no I/O handler can be clicked before a successful open.
		panel1.Enabled = False
		btnClose.Enabled = False
	End Sub

	Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
		Dim code As UInteger
		Dim bErr As Boolean

		GetTextValue()

		' Same as btnWrite but through WriteDO_MF.
		bErr = PAC_IO.WriteDO_MF(hPort, iAddress, iTotalCh, lDO_Value)
		If Not bErr Then
			code = ErrHandling.GetLastError()
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
		End If

	End Sub

	Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
		Dim code As UInteger
		Dim bErr As Boolean

		GetTextValue()

		' Mirrors btnClear: writes 0 through WriteDO_MF and resets the value box regardless of the
		' result.
		bErr = PAC_IO.WriteDO_MF(hPort, iAddress, iTotalCh, 0)
		If Not bErr Then
			code = ErrHandling.GetLastError()
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
		End If
		txtValue.Text = "0"
	End Sub

	Private Sub Button5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button5.Click
		Dim code As UInteger
		Dim bErr As Boolean
		Dim lValue As UInteger = 0

		GetTextValue()

		bErr = PAC_IO.ReadDO_MF(hPort, iAddress, iTotalCh, lValue)


		If Not bErr Then
			code = ErrHandling.GetLastError()
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
		End If

		' Shares the "ReadDO(HEX): " label with btnRead, so the text box does not show which call
		' produced the value.
		txtRead.Text = "ReadDO(HEX): " + lValue.ToString("x")
	End Sub

	Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
		Dim code As UInteger
		Dim bErr As Boolean
		Dim lValue As UInteger = 0

		GetTextValue()

		' Same as btnReadPower but through ReadModulePowerOnValueDO_MF.
		bErr = PAC_IO.ReadModulePowerOnValueDO_MF(hPort, iAddress, iTotalCh, lValue)

		If Not bErr Then
			code = ErrHandling.GetLastError()
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
		End If

		txtRead.Text = "Read PowerOn ValueDO(HEX): " + lValue.ToString("x")
	End Sub

	Private Sub Button7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button7.Click
		Dim code As UInteger
		Dim bErr As Boolean

		GetTextValue()

		' Same as btnWritePower but through WriteModulePowerOnValueDO_MF.
		bErr = PAC_IO.WriteModulePowerOnValueDO_MF(hPort, iAddress, iTotalCh, lDO_Value)

		If Not bErr Then
			code = ErrHandling.GetLastError()
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
		End If
	End Sub

	Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
		Dim code As UInteger
		Dim bErr As Boolean
		Dim lValue As UInteger = 0

		GetTextValue()

		' Same as btnReadSafe but through ReadModuleSafeValueDO_MF.
		bErr = PAC_IO.ReadModuleSafeValueDO_MF(hPort, iAddress, iTotalCh, lValue)

		If Not bErr Then
			code = ErrHandling.GetLastError()
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
		End If

		txtRead.Text = "Read Safe ValueDO(HEX): " + lValue.ToString("x")
	End Sub

	Private Sub Button6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button6.Click
		Dim code As UInteger
		Dim bErr As Boolean

		GetTextValue()

		' Same as btnWriteSafe but through WriteModuleSafeValueDO_MF.
		bErr = PAC_IO.WriteModuleSafeValueDO_MF(hPort, iAddress, iTotalCh, lDO_Value)

		If Not bErr Then
			code = ErrHandling.GetLastError()
			MessageBox.Show(CType(code, ErrCode).ToString() + vbLf + "Error Code: 0x" + code.ToString("X"))
		End If
	End Sub
End Class
