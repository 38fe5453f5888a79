Option Strict On
Option Explicit On

Namespace My.Resources

    'The game's own resources (Resources.resx): the card back, the card faces (read by name
    'through ResourceManager) and the sounds.
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Contract_RummyII.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Back() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Back"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CardOther() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("CardOther")
            End Get
        End Property

        Friend ReadOnly Property Shuffle() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Shuffle")
            End Get
        End Property

        Friend ReadOnly Property Win() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Win")
            End Get
        End Property

        Friend ReadOnly Property Applause() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Applause")
            End Get
        End Property

        Friend ReadOnly Property Uh() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Uh")
            End Get
        End Property

        Friend ReadOnly Property FirstFemale() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("FirstFemale")
            End Get
        End Property

        Friend ReadOnly Property SecondFemale() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("SecondFemale")
            End Get
        End Property

        Friend ReadOnly Property Male() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Male")
            End Get
        End Property
    End Module
End Namespace
