' Stand-ins for the Windows Media Player and Flash ActiveX controls, which can't be had here: plain
' controls with the members that the designers and the code set, showing the address they were
' given.
Imports System.ComponentModel

Namespace Global.AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits Label
        Implements ISupportInitialize

        Public Property OcxState As AxHost.State

        Public Property URL As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Global.AxShockwaveFlashObjects

    Public Class AxShockwaveFlash
        Inherits AxWMPLib.AxWindowsMediaPlayer

        Public Property Movie As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property
    End Class

End Namespace
