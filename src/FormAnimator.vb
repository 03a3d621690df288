Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.ComponentModel

''' <summary>
''' Provides animation effects for a form
''' </summary>

''' <remarks>
''' Because of bug in animating forms with Opacity effect, 
''' avoid using the FormAnimator for forms whose TransparencyKey 
''' attribute is also being used. 
''' See http://support.microsoft.com/kb/183351 
''' The animation is asynchronous.
''' </remarks>
Public NotInheritable Class FormAnimator

    ''' <summary>
    ''' Flags for AnimateWindow. They are ORed into one word with the method and direction enum
    ''' values, so every value here and in the enums must be a distinct bit.
    ''' </summary>
    Private Const AW_HIDE As Integer = &H10000
    Private Const AW_ACTIVATE As Integer = &H20000
    ''' <summary>
    ''' Milliseconds. It is passed straight to AnimateWindow as dwTime.
    ''' </summary>
    Private Const DEFAULT_DURATION As Integer = 250

#Region " DllImports "
    <DllImport("user32")> _
    Private Shared Function AnimateWindow(ByVal hWnd As IntPtr, ByVal dwTime As Integer, ByVal dwFlags As Integer) As Boolean
    End Function

#End Region

#Region " Constructors "
    ''' <summary>
    ''' Method and direction are left at zero, which means Roll with no direction bits.
    ''' </summary>
    Public Sub New(ByVal form As Form)
        ' the default duration is 250ms
        _form = form
        _duration = DEFAULT_DURATION
    End Sub

    ''' <summary>
    ''' Chains to the one-argument constructor first, so the duration given here replaces the 250ms
    ''' default.
    ''' </summary>
    Public Sub New(ByVal form As Form, ByVal method As AnimationMethod, ByVal duration As Integer)
        Me.New(form)
        _method = method
        _duration = duration
    End Sub

    Public Sub New(ByVal form As Form, ByVal method As AnimationMethod, ByVal direction As AnimationDirection, ByVal duration As Integer)
        Me.New(form, method, duration)
        _direction = direction
    End Sub
#End Region

#Region " Form, Method, Direction and Duration Properties "
    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to Load, VisibleChanged and Closing of
    ''' whichever form is passed in.
    ''' </summary>
    Private WithEvents _form As Form
    Public Property Method() As AnimationMethod
        Get
            Return _method
        End Get
        Set(ByVal Value As AnimationMethod)
            _method = Value
        End Set
    End Property
    Private _method As AnimationMethod
    Public Property Direction() As AnimationDirection
        Get
            Return _direction
        End Get
        Set(ByVal Value As AnimationDirection)
            _direction = Value
        End Set
    End Property
    Private _direction As AnimationDirection
    Public Property Duration() As Integer
        Get
            Return _duration
        End Get
        Set(ByVal Value As Integer)
            _duration = Value
        End Set
    End Property
    Private _duration As Integer

    Public ReadOnly Property Form() As Form
        Get
            Return _form
        End Get
    End Property
#End Region

#Region " Form and MDIChild Event Handlers "
    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles _form.Load
        Try
            ' Blend is skipped for MDI children, because fading is only useful for top-level forms.
            If Me._form.MdiParent Is Nothing OrElse Me._method <> AnimationMethod.Blend Then
                AnimateWindow(_form.Handle, _duration, AW_ACTIVATE Or CInt(_method) Or CInt(_direction))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Form_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _form.VisibleChanged
        Try
            If _form.MdiParent Is Nothing Then
                ' Worked example: Roll (0) Or Left (&H2) Or AW_ACTIVATE (&H20000) gives &H20002.
                Dim dwFlags As Integer = CInt(_method) Or CInt(_direction)
                If _form.Visible Then
                    dwFlags = dwFlags Or AW_ACTIVATE
                Else
                    dwFlags = dwFlags Or AW_HIDE
                End If
                AnimateWindow(_form.Handle, _duration, dwFlags)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles _form.Closing
        Try
            ' There is no hide animation when another handler has already cancelled the close.
            If Not e.Cancel Then
                ' This is the same MDI and Blend rule as in Form_Load.
                If _form.MdiParent IsNot Nothing AndAlso Me._method = AnimationMethod.Blend Then Exit Sub
                AnimateWindow(_form.Handle, _duration, AW_HIDE Or CInt(_method) Or CInt(_direction))
            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region " Enum AnimationMethod "
    ''' <summary>
    ''' The method to use for animation.
    ''' </summary>
    Public Enum AnimationMethod
        ' See the values from winuser.h
        ' AW_Blend (only useful for a top very form)
        ''' <summary>Fade in</summary>
        Blend = &H80000
        ''' <summary>Roll in.</summary>
        Roll = &H0
        ''' <summary>Slide in: default activation</summary>
        Slide = &H40000
        ''' <summary>Expand from or collapse to the centre of the form.</summary>
        Centre = &H10
    End Enum
#End Region

#Region " Enum AnimationDirection "
    ''' <summary>
    ''' The direction of the animation.
    ''' </summary>
    ''' <remarks>
    ''' Only applies to Slide and Roll; ignored by Blend and Centre.
    ''' </remarks>
    <Flags()> _
    Public Enum AnimationDirection
        ' See the values from winuser.h
        ' ignored by AW_BLEND
        ''' <summary>Animates the window from left to right.</summary>
        Right = &H1
        ''' <summary>Animates the window from right to left.</summary>
        Left = &H2
        ''' <summary>Animates the window from top to bottom.</summary>
        Down = &H4
        ''' <summary>Animates the window from bottom to top.</summary>
        Up = &H8
    End Enum
#End Region

End Class
