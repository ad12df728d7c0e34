' Stand-in for the PACNET SDK and the serial DO module, written from Form1's calls.

''' <summary>
''' Opens and closes serial ports. A handle is a number that names an open port.
''' </summary>
Public Class UART
	Private Shared ReadOnly openPorts As New Dictionary(Of IntPtr, String)
	Private Shared lastHandle As Integer

	''' <summary>
	''' Takes "port,baud", for example "COM3,9600", and returns a new handle, or IntPtr.Zero
	''' when the text is not a port and a whole positive baud rate.
	''' </summary>
	Public Shared Function Open(ByVal setting As String) As IntPtr
		Dim parts As String() = setting.Split(","c)
		Dim port As String = parts(0).Trim()
		Dim baud As Integer
		If parts.Length <> 2 OrElse port = "" OrElse Not Integer.TryParse(parts(1), baud) OrElse baud <= 0 Then
			ErrHandling.Fail(ErrCode.PortSettingInvalid)
			Return IntPtr.Zero
		End If
		lastHandle += 1
		openPorts(New IntPtr(lastHandle)) = port
		Return New IntPtr(lastHandle)
	End Function

	Public Shared Function Close(ByVal hPort As IntPtr) As Boolean
		If Not openPorts.Remove(hPort) Then Return ErrHandling.Fail(ErrCode.InvalidHandle)
		Return True
	End Function

	''' <summary>
	''' Returns the port's name, or Nothing when the handle is not open.
	''' </summary>
	Friend Shared Function PortOf(ByVal hPort As IntPtr) As String
		Dim port As String = Nothing
		openPorts.TryGetValue(hPort, port)
		Return port
	End Function
End Class
