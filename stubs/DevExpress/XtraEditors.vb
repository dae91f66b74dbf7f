' Stand-in for the DevExpress.XtraEditors controls that the setup forms use, as thin WinForms subclasses.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>
    ''' XtraForm adds nothing to Form here, so none of the skin painting that DevExpress forms apply
    ''' takes place.
    ''' </summary>
    Public Class XtraForm
        Inherits Form
    End Class

    Public Class SimpleButton
        Inherits Button

        Private ReadOnly _tip As New System.Windows.Forms.ToolTip()

        Public Property ToolTip As String
            Get
                Return _tip.GetToolTip(Me)
            End Get
            Set(value As String)
                _tip.SetToolTip(Me, value)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Only Default and None exist here, with Default meaning WinForms AutoSize; DevExpress also
    ''' offers Horizontal and Vertical modes.
    ''' </summary>
    Public Enum LabelAutoSizeMode
        [Default]
        None
    End Enum

    Public Class LabelControl
        Inherits Label

        Public ReadOnly Property Appearance As AppearanceObject

        Public Sub New()
            AutoSize = True
            Appearance = New AppearanceObject(Me)
        End Sub

        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return If(AutoSize, LabelAutoSizeMode.Default, LabelAutoSizeMode.None)
            End Get
            Set(value As LabelAutoSizeMode)
                AutoSize = (value <> LabelAutoSizeMode.None)
            End Set
        End Property

        ''' <summary>
        ''' Any value other than HotFlat removes the border, and HotFlat draws a plain single line;
        ''' DevExpress defines further styles, such as Simple and Flat, each painted its own way.
        ''' </summary>
        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return If(MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None, BorderStyles.Default, BorderStyles.HotFlat)
            End Get
            Set(value As BorderStyles)
                MyBase.BorderStyle = If(value = BorderStyles.HotFlat, System.Windows.Forms.BorderStyle.FixedSingle, System.Windows.Forms.BorderStyle.None)
            End Set
        End Property
    End Class

    Public Class TextEdit
        Inherits TextBox

        Public ReadOnly Property Properties As RepositoryItemTextEdit

        Public Sub New()
            Properties = New RepositoryItemTextEdit(Me)
        End Sub

        Public Event EditValueChanged As EventHandler

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent EditValueChanged(Me, e)
        End Sub
    End Class

    ''' <summary>A CheckBox raises CheckedChanged also when CheckState is set from code.</summary>
    Public Class CheckEdit
        Inherits CheckBox

        Public ReadOnly Property Properties As RepositoryItemCheckEdit

        Public Sub New()
            Properties = New RepositoryItemCheckEdit(Me)
        End Sub
    End Class

    Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class CheckedListBoxControl
        Inherits CheckedListBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        [Default]
        HotFlat
    End Enum

    Public Class CheckedListBoxItem
        Public Property Value As Object

        Public Sub New(value As Object)
            Me.Value = value
        End Sub

        Public Overrides Function ToString() As String
            Return Convert.ToString(Value)
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    Public Class RepositoryItemTextEdit
        Implements ISupportInitialize

        Private ReadOnly _owner As TextBox

        Friend Sub New(owner As TextBox)
            _owner = owner
        End Sub

        Public Property PasswordChar As Char
            Get
                Return _owner.PasswordChar
            End Get
            Set(value As Char)
                _owner.PasswordChar = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemCheckEdit
        Implements ISupportInitialize

        Private ReadOnly _owner As CheckBox

        Friend Sub New(owner As CheckBox)
            _owner = owner
        End Sub

        Public Property Caption As String
            Get
                Return _owner.Text
            End Get
            Set(value As String)
                _owner.Text = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
