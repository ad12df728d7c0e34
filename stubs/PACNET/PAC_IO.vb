' Stand-in for the PACNET SDK and the serial DO module, written from Form1's calls.

''' <summary>
''' The I/O calls. Each one reaches the DO module at a slot on an open port; the modules live
''' in memory and keep their state while ports are closed and opened again.
''' </summary>
Public Class PAC_IO
	Private Const RemoteFlag As Integer = &H1000
	Private Shared ReadOnly modules As New Dictionary(Of String, DOModule)

	''' <summary>
	''' Turns a module's bus address into the slot value the other calls take.
	''' </summary>
	Public Shared Function PAC_REMOTE_IO(ByVal address As Integer) As Integer
		Return RemoteFlag + address
	End Function

	''' <summary>
	''' Finds the module that the handle and slot name, and lets its watchdog catch up with the
	''' time that has passed. A module answers at each address 0 to 255 of each port.
	''' </summary>
	Private Shared Function Reach(ByVal hPort As IntPtr, ByVal slot As Integer, ByRef m As DOModule) As Boolean
		Dim port As String = UART.PortOf(hPort)
		Dim address As Integer = slot - RemoteFlag
		If port Is Nothing Then Return ErrHandling.Fail(ErrCode.InvalidHandle)
		If address < 0 OrElse address > 255 Then Return ErrHandling.Fail(ErrCode.ModuleNoResponse)
		Dim key As String = port + ":" + address.ToString()
		If Not modules.TryGetValue(key, m) Then
			m = New DOModule()
			modules(key) = m
		End If
		m.CheckWatchdog()
		Return True
	End Function

	''' <summary>
	''' Keeps only the low totalCh bits of the value.
	''' </summary>
	Private Shared Function Mask(ByVal value As UInteger, ByVal totalCh As Integer) As UInteger
		If totalCh >= 32 Then Return value
		If totalCh <= 0 Then Return 0
		Return value And ((1UI << totalCh) - 1UI)
	End Function

	Public Shared Function WriteDO(ByVal hPort As IntPtr, ByVal slot As Integer, ByVal totalCh As Integer, ByVal value As UInteger) As Boolean
		Dim m As DOModule = Nothing
		If Not Reach(hPort, slot, m) Then Return False
		If m.TimedOut Then Return ErrHandling.Fail(ErrCode.WatchdogTimedOut)
		m.Outputs = Mask(value, totalCh)
		Return True
	End Function

	Public Shared Function ReadDO(ByVal hPort As IntPtr, ByVal slot As Integer, ByVal totalCh As Integer, ByRef value As UInteger) As Boolean
		Return ReadValue(hPort, slot, totalCh, value, Function(m) m.Outputs)
	End Function

	Public Shared Function WriteModulePowerOnValueDO(ByVal hPort As IntPtr, ByVal slot As Integer, ByVal totalCh As Integer, ByVal value As UInteger) As Boolean
		Return WriteValue(hPort, slot, totalCh, value, Sub(m, v) m.PowerOnValue = v)
	End Function

	Public Shared Function ReadModulePowerOnValueDO(ByVal hPort As IntPtr, ByVal slot As Integer, ByVal totalCh As Integer, ByRef value As UInteger) As Boolean
		Return ReadValue(hPort, slot, totalCh, value, Function(m) m.PowerOnValue)
	End Function

	Public Shared Function WriteModuleSafeValueDO(ByVal hPort As IntPtr, ByVal slot As Integer, ByVal totalCh As Integer, ByVal value As UInteger) As Boolean
		Return WriteValue(hPort, slot, totalCh, value, Sub(m, v) m.SafeValue = v)
	End Function

	Public Shared Function ReadModuleSafeValueDO(ByVal hPort As IntPtr, ByVal slot As Integer, ByVal totalCh As Integer, ByRef value As UInteger) As Boolean
		Return ReadValue(hPort, slot, totalCh, value, Function(m) m.SafeValue)
	End Function

	''' <summary>
	''' Reaches the module and returns the low totalCh bits of the value that pick takes from it.
	''' </summary>
	Private Shared Function ReadValue(ByVal hPort As IntPtr, ByVal slot As Integer, ByVal totalCh As Integer, ByRef value As UInteger, ByVal pick As Func(Of DOModule, UInteger)) As Boolean
		Dim m As DOModule = Nothing
		If Not Reach(hPort, slot, m) Then Return False
		value = Mask(pick(m), totalCh)
		Return True
	End Function

	''' <summary>
	''' Reaches the module and hands the low totalCh bits of the value to store.
	''' </summary>
	Private Shared Function WriteValue(ByVal hPort As IntPtr, ByVal slot As Integer, ByVal totalCh As Integer, ByVal value As UInteger, ByVal store As Action(Of DOModule, UInteger)) As Boolean
		Dim m As DOModule = Nothing
		If Not Reach(hPort, slot, m) Then Return False
		store(m, Mask(value, totalCh))
		Return True
	End Function

	''' <summary>
	''' Stores the three values, the timeout in 0.1 s, and starts the host watchdog when enable
	''' is not 0.
	''' </summary>
	Public Shared Function SetModuleWDTConfig(ByVal hPort As IntPtr, ByVal slot As Integer, ByVal enable As Short, ByVal timeout As Integer, ByVal index As Integer) As Boolean
		Dim m As DOModule = Nothing
		If Not Reach(hPort, slot, m) Then Return False
		m.WdtEnable = enable
		m.WdtTimeout = timeout
		m.WdtIndex = index
		m.WdtClock.Restart()
		Return True
	End Function

	Public Shared Function GetModuleWDTConfig(ByVal hPort As IntPtr, ByVal slot As Integer, ByRef enable As Short, ByRef timeout As Integer, ByRef index As Integer) As Boolean
		Dim m As DOModule = Nothing
		If Not Reach(hPort, slot, m) Then Return False
		enable = m.WdtEnable
		timeout = m.WdtTimeout
		index = m.WdtIndex
		Return True
	End Function

	''' <summary>
	''' The host's sign of life: restarts the watchdog's time.
	''' </summary>
	Public Shared Function RefreshModuleWDT(ByVal hPort As IntPtr, ByVal slot As Integer) As Boolean
		Dim m As DOModule = Nothing
		If Not Reach(hPort, slot, m) Then Return False
		m.WdtClock.Restart()
		Return True
	End Function

	''' <summary>
	''' Clears a timed-out watchdog and restarts its time.
	''' </summary>
	Public Shared Function ResetModuleWDT(ByVal hPort As IntPtr, ByVal slot As Integer) As Boolean
		Dim m As DOModule = Nothing
		If Not Reach(hPort, slot, m) Then Return False
		m.TimedOut = False
		m.WdtClock.Restart()
		Return True
	End Function

	Public Shared Function WriteDO_MF(ByVal hPort As IntPtr, ByVal slot As Integer, ByVal totalCh As Integer, ByVal value As UInteger) As Boolean
		Return WriteDO(hPort, slot, totalCh, value)
	End Function

	Public Shared Function ReadDO_MF(ByVal hPort As IntPtr, ByVal slot As Integer, ByVal totalCh As Integer, ByRef value As UInteger) As Boolean
		Return ReadDO(hPort, slot, totalCh, value)
	End Function

	Public Shared Function WriteModulePowerOnValueDO_MF(ByVal hPort As IntPtr, ByVal slot As Integer, ByVal totalCh As Integer, ByVal value As UInteger) As Boolean
		Return WriteModulePowerOnValueDO(hPort, slot, totalCh, value)
	End Function

	Public Shared Function ReadModulePowerOnValueDO_MF(ByVal hPort As IntPtr, ByVal slot As Integer, ByVal totalCh As Integer, ByRef value As UInteger) As Boolean
		Return ReadModulePowerOnValueDO(hPort, slot, totalCh, value)
	End Function

	Public Shared Function WriteModuleSafeValueDO_MF(ByVal hPort As IntPtr, ByVal slot As Integer, ByVal totalCh As Integer, ByVal value As UInteger) As Boolean
		Return WriteModuleSafeValueDO(hPort, slot, totalCh, value)
	End Function

	Public Shared Function ReadModuleSafeValueDO_MF(ByVal hPort As IntPtr, ByVal slot As Integer, ByVal totalCh As Integer, ByRef value As UInteger) As Boolean
		Return ReadModuleSafeValueDO(hPort, slot, totalCh, value)
	End Function
End Class

''' <summary>
''' One DO module on the wire: its outputs, its stored values and its host watchdog.
''' </summary>
Friend Class DOModule
	Public Outputs, PowerOnValue, SafeValue As UInteger
	Public WdtEnable As Short
	Public WdtTimeout, WdtIndex As Integer
	Public TimedOut As Boolean
	Public ReadOnly WdtClock As New Stopwatch()

	''' <summary>
	''' When the watchdog is on and more than the timeout has passed since it was set, refreshed
	''' or reset, the module times out and its outputs take the safe value.
	''' </summary>
	Public Sub CheckWatchdog()
		If WdtEnable <> 0 AndAlso Not TimedOut AndAlso WdtClock.ElapsedMilliseconds > WdtTimeout * 100L Then
			TimedOut = True
			Outputs = SafeValue
		End If
	End Sub
End Class
