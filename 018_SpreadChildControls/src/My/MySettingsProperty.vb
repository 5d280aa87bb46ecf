Option Strict On
Option Explicit On


Namespace My
    
    Friend Module MySettingsProperty
        
        ''' <summary>
        ''' The HelpKeyword attribute points the IDE's F1 help for this property to the My.Settings
        ''' topic.
        ''' </summary>
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.SpreadChildControls.My.MySettings
            Get
                ' Every read of My.Settings goes through this getter to MySettings.Default.
                Return Global.SpreadChildControls.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
