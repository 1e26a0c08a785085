Public Class DateTimePanel
	Inherits StatusBarPanel

	Private _timer As Timer
	Public Property Timer() As Timer
		Get
			Return _timer
		End Get
		Set(ByVal Value As Timer)
			_timer = Value
		End Set
	End Property

	Private _format As String 'The output format of the clock. Will accept valid formats for "DateTime.ToString(format)"
	Public Property Format() As String
		Get
			Return _format
		End Get
		Set(ByVal Value As String)
			_format = Value
		End Set
	End Property

	Sub New()
		Me.AutoSize = StatusBarPanelAutoSize.Contents
		_format = "t" 'Short time format
		_timer = New Timer
		' A 100 ms tick keeps the clock no more than a tenth of a second behind, even for formats
		' that show seconds.
		_timer.Interval = 100
		AddHandler _timer.Tick, AddressOf _timer_Tick
		_timer.Enabled = True
	End Sub

	''' <summary>
	''' Runs on the UI thread, so setting Text here needs no marshalling.
	''' </summary>
	Private Sub _timer_Tick(ByVal sender As Object, ByVal e As EventArgs)
		Dim strNow As String = DateTime.Now.ToString(_format)
		'Only update the panel when the string has changed
		If Me.Text <> strNow Then Me.Text = strNow
	End Sub
End Class
