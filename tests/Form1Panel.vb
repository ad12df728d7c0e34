''' <summary>
''' Form1 as the program builds it, shown on screen, with its controls read, filled and pressed
''' by name. Message boxes that a click opens are closed and their text kept.
''' </summary>
Public Class Form1Panel
	Implements IDisposable

	Public ReadOnly Form As New I7k_do_poweron_safe.Form1()
	''' <summary>
	''' The text of each message box the clicks have opened, read from the field in which
	''' Mono's MessageBoxForm keeps it.
	''' </summary>
	Public ReadOnly Boxes As New List(Of String)

	Public Sub New()
		Form.Show()
	End Sub

	Public Function Find(ByVal name As String) As Control
		Return Form.Controls.Find(name, True)(0)
	End Function

	Default Public Property Field(ByVal name As String) As String
		Get
			Return Find(name).Text
		End Get
		Set(ByVal value As String)
			Find(name).Text = value
		End Set
	End Property

	''' <summary>
	''' Presses the button; a timer started first closes the modal message box it may open.
	''' </summary>
	Public Sub Click(ByVal name As String)
		Dim closer As New Timer()
		closer.Interval = 50
		AddHandler closer.Tick, Sub()
									For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
										If f IsNot Form Then
											Boxes.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
											f.Close()
										End If
									Next
								End Sub
		closer.Start()
		Try
			DirectCast(Find(name), Button).PerformClick()
		Finally
			closer.Dispose()
		End Try
	End Sub

	''' <summary>
	''' Sets the address and the baud rate text, then presses Open.
	''' </summary>
	Public Sub Open(ByVal address As String, Optional ByVal baud As String = "9600")
		Field("txtAddress") = address
		Field("cmbBaudRate") = baud
		Click("btnOpen")
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		Form.Dispose()
	End Sub
End Class
