Public Module StartModule

	<STAThread()>
	Public Sub Main()
		Dim startForm As New Form1()
		startForm.ShowDialog()
		' Closing a modal dialog hides rather than disposes it, so the same instance can be
		' reshown; Run keeps the program going until it is closed again.
		System.Windows.Forms.Application.Run(startForm)

	End Sub

End Module
