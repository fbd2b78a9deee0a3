Option Strict On
Option Explicit On

Namespace My.Resources

    'The art of these images is missing: each is a blank placeholder of the button's size.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Friend ReadOnly Property Baixo() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(32, 24)
            End Get
        End Property

        Friend ReadOnly Property Cima() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(32, 24)
            End Get
        End Property

        Friend ReadOnly Property Dir() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(24, 32)
            End Get
        End Property

        Friend ReadOnly Property Esq() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(24, 32)
            End Get
        End Property

        Friend ReadOnly Property FosforoSombrSharp() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(16, 16)
            End Get
        End Property
    End Module
End Namespace
