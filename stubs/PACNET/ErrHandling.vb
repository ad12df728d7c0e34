' Stand-in for the PACNET SDK and the serial DO module, written from Form1's calls.

''' <summary>
''' The failures the stand-in reports, one for each way a call can go wrong.
''' </summary>
Public Enum ErrCode As UInteger
	PortSettingInvalid = &H10001UI
	InvalidHandle = &H10002UI
	ModuleNoResponse = &H10003UI
	WatchdogTimedOut = &H10004UI
End Enum

''' <summary>
''' Keeps the code of the last failed call.
''' </summary>
Public Class ErrHandling
	Private Shared lastError As UInteger

	Friend Shared Function Fail(ByVal code As ErrCode) As Boolean
		lastError = code
		Return False
	End Function

	Public Shared Function GetLastError() As UInteger
		Return lastError
	End Function
End Class
