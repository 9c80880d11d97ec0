Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>The program's own resources (Resources.resx).</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("WELLANIX.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>The main window's background image.</summary>
        Friend ReadOnly Property SELRENO_CW() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SELRENO_CW"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
