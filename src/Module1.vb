Module Module1
    ''' <summary>
    ''' Sends the program's System.Diagnostics.Trace lines to the terminal it was started from.
    ''' </summary>
    Public Sub Init()
        System.Diagnostics.Trace.Listeners.Add(New System.Diagnostics.ConsoleTraceListener())
    End Sub
End Module
