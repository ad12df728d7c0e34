<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test presses Form1's buttons against the PACNET stand-in. The modules keep their state
''' for the whole run, so each test works on an address of its own.
''' </summary>
Public Class Form1Tests
	<Fact>
	Public Sub OpensWithDefaultsAndLockedPanel()
		Using p As New Form1Panel()
			Assert.Equal("COM3", p("cmbCOMPort"))
			Assert.Equal("9600", p("cmbBaudRate"))
			Assert.Equal("00", p("txtAddress"))
			Assert.Equal("16", p("txtChannels"))
			Assert.Equal("ffff", p("txtValue"))
			Assert.Equal("50", p("txtbWTDTimeout"))
			Assert.False(p.Find("panel1").Enabled)
			Assert.False(p.Find("btnClose").Enabled)
			Assert.StartsWith("1. Choose the COM port and baud rate, then press Open.", p("textBox2"))
		End Using
	End Sub

	<Fact>
	Public Sub OpenCloseKeepsModuleState()
		' Modules sit in a shared dictionary keyed by port and address, and closing a port only
		' drops its handle. Pressing Open again with the same fields therefore reaches the same
		' module, which still holds 3c.
		Using p As New Form1Panel()
			p.Open("1")
			Assert.True(p.Find("panel1").Enabled)
			Assert.False(p.Find("btnOpen").Enabled)
			p("txtValue") = "3c"
			p.Click("btnWrite")
			p.Click("btnClose")
			Assert.False(p.Find("panel1").Enabled)
			Assert.True(p.Find("btnOpen").Enabled)
			p.Click("btnOpen")
			p.Click("btnRead")
			Assert.Equal("ReadDO(HEX): 3c", p("txtRead"))
			Assert.Empty(p.Boxes)
		End Using
	End Sub

	<Fact>
	Public Sub WriteDOThenReadDOKeepsOnlyTotalChannels()
		Using p As New Form1Panel()
			p.Open("2")
			p("txtValue") = "1234"
			p.Click("btnWrite")
			p.Click("btnRead")
			Assert.Equal("ReadDO(HEX): 1234", p("txtRead"))
			p("txtChannels") = "4"
			p("txtValue") = "ffff"
			p.Click("btnWrite")
			p("txtChannels") = "16"
			p.Click("btnRead")
			' Writing ffff with 4 channels stores ffff And f = f. Reading back with 16 channels
			' masks f again, so the upper bits of the earlier 1234 do not come back.
			Assert.Equal("ReadDO(HEX): f", p("txtRead"))
			Assert.Empty(p.Boxes)
		End Using
	End Sub

	<Fact>
	Public Sub ClearWritesZeroAndResetsValue()
		Using p As New Form1Panel()
			p.Open("3")
			' The default ffff is written first, so a read of 0 after Clear shows that zero was
			' written rather than the outputs never being set.
			p.Click("btnWrite")
			p.Click("btnClear")
			Assert.Equal("0", p("txtValue"))
			p.Click("btnRead")
			Assert.Equal("ReadDO(HEX): 0", p("txtRead"))
		End Using
	End Sub

	<Fact>
	Public Sub PowerOnValueWriteThenRead()
		Using p As New Form1Panel()
			p.Open("4")
			p("txtValue") = "81"
			p.Click("btnWritePower")
			p.Click("btnReadPower")
			Assert.Equal("Read PowerOn ValueDO(HEX): 81", p("txtRead"))
		End Using
	End Sub

	<Fact>
	Public Sub SafeValueWriteThenRead()
		Using p As New Form1Panel()
			p.Open("5")
			p("txtValue") = "a5"
			p.Click("btnWriteSafe")
			p.Click("btnReadSafe")
			Assert.Equal("Read Safe ValueDO(HEX): a5", p("txtRead"))
		End Using
	End Sub

	<Fact>
	Public Sub WDTConfigThenGet()
		Using p As New Form1Panel()
			p.Open("6")
			p("txtbWTDTimeout") = "600"
			p.Click("btnCfgWDT")
			' The field is overwritten with 1 before the get, so reading 600 back proves the value
			' came from the module's stored timeout.
			p("txtbWTDTimeout") = "1"
			p.Click("btnGetWDT")
			Assert.Equal("600", p("txtbWTDTimeout"))
			Assert.Empty(p.Boxes)
		End Using
	End Sub

	<Fact>
	Public Sub RefreshedWatchdogDoesNotTimeOut()
		Using p As New Form1Panel()
			p.Open("7")
			' A timeout of 10 is 1000 ms. Each sleep of 600 ms stays under it because Refresh
			' restarts the clock, while 1200 ms without the refresh would time the module out.
			p("txtbWTDTimeout") = "10"
			p.Click("btnCfgWDT")
			Threading.Thread.Sleep(600)
			p.Click("btnRefreshWDT")
			Threading.Thread.Sleep(600)
			p.Click("btnWrite")
			Assert.Empty(p.Boxes)
		End Using
	End Sub

	<Fact>
	Public Sub TimedOutModuleShowsSafeValueUntilReset()
		Using p As New Form1Panel()
			p.Open("8")
			p("txtValue") = "5"
			p.Click("btnWriteSafe")
			p("txtValue") = "ff"
			p.Click("btnWrite")
			' A timeout of 5 is 500 ms. After 700 ms the next call's CheckWatchdog times the
			' module out and copies the safe value 5 over the written ff.
			p("txtbWTDTimeout") = "5"
			p.Click("btnCfgWDT")
			Threading.Thread.Sleep(700)
			p.Click("btnRead")
			Assert.Equal("ReadDO(HEX): 5", p("txtRead"))
			p.Click("btnWrite")
			Assert.Equal({"WatchdogTimedOut" + vbLf + "Error Code: 0x10004"}, p.Boxes)
			' Reset clears TimedOut, so the next write of ff succeeds and the only box is the one
			' from the earlier failed write.
			p.Click("btnRestWDT")
			p.Click("btnWrite")
			p.Click("btnRead")
			Assert.Equal("ReadDO(HEX): ff", p("txtRead"))
			Assert.Single(p.Boxes)
		End Using
	End Sub

	<Fact>
	Public Sub BlueButtonsDoTheSameThroughMF()
		Using p As New Form1Panel()
			p.Open("9")
			p("txtValue") = "1234"
			p.Click("Button3")
			p.Click("Button5")
			Assert.Equal("ReadDO(HEX): 1234", p("txtRead"))
			p.Click("Button4")
			Assert.Equal("0", p("txtValue"))
			p.Click("btnRead")
			Assert.Equal("ReadDO(HEX): 0", p("txtRead"))
			p("txtValue") = "81"
			p.Click("Button7")
			p.Click("Button2")
			Assert.Equal("Read PowerOn ValueDO(HEX): 81", p("txtRead"))
			p("txtValue") = "a5"
			p.Click("Button6")
			p.Click("Button1")
			Assert.Equal("Read Safe ValueDO(HEX): a5", p("txtRead"))
			Assert.Empty(p.Boxes)
		End Using
	End Sub

	<Fact>
	Public Sub FailedCallsShowTheErrorBox()
		Using p As New Form1Panel()
			' The baud text 96x0 fails Integer.TryParse, so the open fails. Address 256 opens but
			' is outside 0 to 255, so the read fails.
			p.Open("10", "96x0")
			Assert.False(p.Find("panel1").Enabled)
			Assert.True(p.Find("btnOpen").Enabled)
			p.Open("256")
			p.Click("btnRead")
			Assert.Equal({"PortSettingInvalid" + vbLf + "Error Code: 0x10001", "ModuleNoResponse" + vbLf + "Error Code: 0x10003"}, p.Boxes)
		End Using
	End Sub

	<Fact>
	Public Sub BadFieldTextMakesTheClickThrow()
		Using p As New Form1Panel()
			p.Open("11")
			p("txtValue") = "xyz"
			' The FormatException leaves Click because its Finally only disposes the closing timer
			' and catches nothing.
			Assert.Throws(Of FormatException)(Sub() p.Click("btnRefreshWDT"))
			p("txtValue") = "1"
			p("txtbWTDTimeout") = "5x"
			Assert.Throws(Of FormatException)(Sub() p.Click("btnCfgWDT"))
		End Using
	End Sub
End Class
