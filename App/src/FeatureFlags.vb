''' <summary>
''' Switches set from the command line at start-up.
''' </summary>
Friend Module FeatureFlags
    ''' <summary>
    ''' Set by the /hide switch; the main window then starts minimized.
    ''' </summary>
    Public DebugMode As Boolean
End Module
