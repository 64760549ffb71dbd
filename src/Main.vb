Module Main
	''' <summary>
	''' The application's main entrypoint
	''' </summary>
	Sub Main()

		Dim app As New GenApp
		' Command returns all command-line arguments as one unparsed string.
		app.Run(Command)

	End Sub
End Module
