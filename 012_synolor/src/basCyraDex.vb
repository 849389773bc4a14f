Module basCyraDex
	' Public declaration of the cyraDex object
	Public cyraDex As New clscaeApp
	Public frm As frmMain

	<STAThread()>
	Sub main()
		' This points the program to exectute
		'
		' Starts the app, includes enabling of visual styles and initializing
		Application.EnableVisualStyles()

		' Initialize
		cyraDex.Construction.Initialize()

		' Start dialog
		frm = New frmMain
		' ShowDialog blocks until the main form closes, after which main returns.
		frm.ShowDialog()
	End Sub

End Module
