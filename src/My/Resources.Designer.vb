Option Strict On
Option Explicit On


Namespace My.Resources

    'The strongly-typed resource module for My/Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property qrmbg1() As Global.System.Drawing.Bitmap
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("QuickRestoreMaker.Resources", GetType(Resources).Assembly)
                End If
                Return CType(resourceMan.GetObject("qrmbg1"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
