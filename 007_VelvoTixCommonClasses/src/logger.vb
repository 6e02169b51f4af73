''' <summary>
''' Holds one shared log4net logger; Setlogger replaces it for every instance.
''' </summary>
Public Class Logger
    Public Shared log As log4net.ILog

    Public Sub Setlogger(ByVal logname As String)
        log = log4net.LogManager.GetLogger(logname)
    End Sub
End Class
