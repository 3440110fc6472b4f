Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("apActivador.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property checkmark21() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("checkmark21"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cross() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cross"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Logo_S() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Logo_S"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
