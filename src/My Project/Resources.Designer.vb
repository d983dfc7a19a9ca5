'------------------------------------------------------------------------------
' Strongly typed access to the launcher's resources (My Project\Resources.resx).
'------------------------------------------------------------------------------
Option Strict On
Option Explicit On

Namespace My.Resources
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property email_extractor_64() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("email_extractor_64"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property email_verifier_64() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("email_verifier_64"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property email_sender_64() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("email_sender_64"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OK_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("OK_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Help_desk_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Help_desk_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property card_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("card_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icons8_key_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icons8_key_16"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
