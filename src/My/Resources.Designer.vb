Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up the images in Resources.resx.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("timer.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Private Function Image(name As String) As Global.System.Drawing.Bitmap
            Return CType(ResourceManager.GetObject(name), Global.System.Drawing.Bitmap)
        End Function

        Friend ReadOnly Property logo() As Global.System.Drawing.Bitmap
            Get
                Return Image("logo")
            End Get
        End Property

        Friend ReadOnly Property Loading1() As Global.System.Drawing.Bitmap
            Get
                Return Image("Loading1")
            End Get
        End Property

        Friend ReadOnly Property radio() As Global.System.Drawing.Bitmap
            Get
                Return Image("radio")
            End Get
        End Property

        Friend ReadOnly Property Fav_Menu() As Global.System.Drawing.Bitmap
            Get
                Return Image("Fav_Menu")
            End Get
        End Property

        Friend ReadOnly Property Quotes() As Global.System.Drawing.Bitmap
            Get
                Return Image("Quotes")
            End Get
        End Property

        Friend ReadOnly Property Author() As Global.System.Drawing.Bitmap
            Get
                Return Image("Author")
            End Get
        End Property

        Friend ReadOnly Property Notifications() As Global.System.Drawing.Bitmap
            Get
                Return Image("Notifications")
            End Get
        End Property

        Friend ReadOnly Property Settings() As Global.System.Drawing.Bitmap
            Get
                Return Image("Settings")
            End Get
        End Property

        Friend ReadOnly Property fav() As Global.System.Drawing.Bitmap
            Get
                Return Image("fav")
            End Get
        End Property

        Friend ReadOnly Property little_Logo() As Global.System.Drawing.Bitmap
            Get
                Return Image("little_Logo")
            End Get
        End Property
    End Module
End Namespace
