' Stand-in for Awesomium.Core, part of the Awesomium web renderer, which is not rebuilt here: the
' event arguments of the stand-in WebControl, with the members that deftab reads.
Namespace Awesomium.Core
    Public Class LoadingFrameEventArgs
        Inherits EventArgs
    End Class

    Public Class DocumentReadyEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>A link asks for a new window showing TargetURL.</summary>
    Public Class ShowCreatedWebViewEventArgs
        Inherits EventArgs

        Public Sub New(targetURL As Uri)
            Me.TargetURL = targetURL
        End Sub

        Public ReadOnly Property TargetURL As Uri
    End Class
End Namespace
