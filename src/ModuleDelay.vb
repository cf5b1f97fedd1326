Module ModuleDelay
    ''' <summary>
    ''' Waits the given number of milliseconds between two frames written to the radio.
    ''' </summary>
    Public Sub Delay(ByVal milliseconds As Integer)
        System.Threading.Thread.Sleep(milliseconds)
    End Sub
End Module
