''' <summary>
''' The start class that Sub Main runs: it shows the main form until the user closes it.
''' </summary>
Public Class GenApp
    ''' <summary>
    ''' Runs the application. The command line is accepted as Main passes it; the form reads no
    ''' argument.
    ''' </summary>
    Public Sub Run(ByVal vCommandLine As String)
        Application.Run(New MainForm)
    End Sub
End Class
