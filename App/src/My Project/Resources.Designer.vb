Namespace My.Resources

    ''' <summary>
    ''' Reads the strings of My Project\Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>The switch that starts the program without its splash screen: /nosplash.</summary>
        Friend ReadOnly Property NoSplash() As String
            Get
                Return ResourceManager.GetString("NoSplash")
            End Get
        End Property

        ''' <summary>The switch that starts the main window minimized in debug mode: /hide.</summary>
        Friend ReadOnly Property Hide() As String
            Get
                Return ResourceManager.GetString("Hide")
            End Get
        End Property

    End Module

End Namespace
