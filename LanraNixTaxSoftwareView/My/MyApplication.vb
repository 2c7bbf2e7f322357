Namespace My

	' The following events are available for MyApplication On:
	'
	' Startup: Raised when the application starts, before the startup form is created.
	' Shutdown: Raised after all application forms are closed. This event is not raised if the application terminates abnormally.
	' UnhandledException: Raised if the application encounters an unhandled exception.
	' StartupNextInstance: Raised when launching a single-instance application and the application is already active. 
	' NetworkAvailabilityChanged: Raised when the network connection is connected or disconnected.
	Partial Friend Class MyApplication

		Public Sub New()
			MyBase.New(ApplicationServices.AuthenticationMode.Windows)
			' Each launch runs as its own process, so StartupNextInstance is never raised.
			Me.IsSingleInstance = False
			Me.EnableVisualStyles = False
			Me.SaveMySettingsOnExit = True
			' The process ends when the MdiHost form closes, even if other top-level forms are
			' still open.
			Me.ShutdownStyle = ApplicationServices.ShutdownMode.AfterMainFormCloses
		End Sub

		Protected Overrides Sub OnCreateMainForm()
			Me.MainForm = My.Forms.MdiHost
		End Sub

	End Class

End Namespace
