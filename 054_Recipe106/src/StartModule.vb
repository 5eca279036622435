Public Module StartModule

	<STAThread()>
	Public Sub Main()
		Dim startForm As New Form1()
		startForm.ShowDialog()
		' Closing a modal dialog hides rather than disposes it, so the same instance can be
		' reshown.
		startForm.Show()

	End Sub

End Module
