''' <summary>
''' Entry point that runs the Windows Forms message loop with frmMain.
''' </summary>
Public Class AssistantDB

	<STAThread()> _
	Public Shared Sub Main()
		Application.Run(New frmMain)
	End Sub

End Class
