Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The project's resources from My Project\Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("MicroFour.StrataFrame.Security.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property lock() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lock"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
