Option Strict On
Option Explicit On

Namespace My.Resources

    'The program's images. The art is missing: each is a blank placeholder.
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("fibcharts.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Cancel() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Cancel"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Thickness() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Thickness"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SimpleLines() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SimpleLines"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TrendLines() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TrendLines"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
