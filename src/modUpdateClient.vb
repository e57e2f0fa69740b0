Module modUpdateClient

	Sub main() 'Update client main object should run on main UI thread. Within 2 seconds, main app should be run.
		Dim splash As New frmSplash

		With splash
			.Show()
			' Runs synchronously; the process exits when this returns.
			.UpdateLastStep()
		End With

	End Sub

End Module
