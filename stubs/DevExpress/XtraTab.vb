' Stand-in for DevExpress.XtraTab: a WinForms TabControl whose pages can be disabled (not selectable) or hidden.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace DevExpress.XtraTab

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        ''' <summary>All pages, hidden ones included, so indexes follow the AddRange order.</summary>
        Public Shadows ReadOnly Property TabPages As XtraTabPageCollection

        Public Sub New()
            TabPages = New XtraTabPageCollection(Me)
        End Sub

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return CType(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property

        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            If e.TabPage IsNot Nothing AndAlso Not CType(e.TabPage, XtraTabPage).PageEnabled Then e.Cancel = True
            MyBase.OnSelecting(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XtraTabPageCollection
        Inherits List(Of XtraTabPage)

        Private ReadOnly _owner As TabControl

        Friend Sub New(owner As TabControl)
            _owner = owner
        End Sub

        Public Shadows Sub AddRange(pages As XtraTabPage())
            MyBase.AddRange(pages)
            For Each page As XtraTabPage In pages
                If page.PageVisible Then _owner.TabPages.Add(page)
            Next
        End Sub
    End Class

    Public Class XtraTabPage
        Inherits TabPage

        Private _visible As Boolean = True

        Public Property PageEnabled As Boolean
            Get
                Return Enabled
            End Get
            Set(value As Boolean)
                Enabled = value
            End Set
        End Property

        ''' <summary>Hiding takes the page off its tab strip; the owner's TabPages keeps it.</summary>
        Public Property PageVisible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                ' Setting this back to True only updates the flag and does not put the page back
                ' on the strip, unlike DevExpress, where the page reappears.
                _visible = value
                If Not value AndAlso Parent IsNot Nothing Then Parent.Controls.Remove(Me)
            End Set
        End Property
    End Class

End Namespace
