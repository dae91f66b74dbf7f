' Stand-in for the DevExpress.Utils appearance types that LabelControl uses; they apply straight to the label.
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.Utils

    Public Enum HorzAlignment
        [Default]
        Center
    End Enum

    Public Class AppearanceObject
        Private ReadOnly _owner As Label

        Public ReadOnly Property Options As New AppearanceOptions()
        Public ReadOnly Property TextOptions As TextOptions

        Friend Sub New(owner As Label)
            _owner = owner
            TextOptions = New TextOptions(owner)
        End Sub

        Public Property Font As Font
            Get
                Return _owner.Font
            End Get
            Set(value As Font)
                _owner.Font = value
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _owner.BackColor
            End Get
            Set(value As Color)
                _owner.BackColor = value
            End Set
        End Property
    End Class

    Public Class AppearanceOptions
        ''' <summary>
        ''' These flags change nothing here, and Font or BackColor apply at once; in DevExpress a
        ''' UseXxx flag decides whether that appearance setting is used.
        ''' </summary>
        Public Property UseFont As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseBackColor As Boolean
    End Class

    Public Class TextOptions
        Private ReadOnly _owner As Label

        Friend Sub New(owner As Label)
            _owner = owner
        End Sub

        Public Property HAlignment As HorzAlignment
            Get
                Return If(_owner.TextAlign = ContentAlignment.MiddleCenter, HorzAlignment.Center, HorzAlignment.Default)
            End Get
            Set(value As HorzAlignment)
                _owner.TextAlign = If(value = HorzAlignment.Center, ContentAlignment.MiddleCenter, ContentAlignment.TopLeft)
            End Set
        End Property
    End Class

End Namespace
