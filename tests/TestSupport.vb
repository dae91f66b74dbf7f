Imports System.IO
Imports System.Reflection
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports Xunit

' The planner stand-in listens on the one port of 004's settings, and the windows share one UI thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestSupport
    Friend ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))

    ''' <summary>Starts the planner stand-in on a fresh copy of its sample data (or the given file); returns the copy's path.</summary>
    Friend Function StartPlanner(Optional ByVal sample As String = Nothing) As String
        Dim file As String = Path.GetTempFileName()
        IO.File.Copy(If(sample, Path.Combine(Root, "stubs", "PlannerServices", "sample.xml")), file, True)
        PlannerServices.Server.Start(file)
        Return file
    End Function

    Friend Sub StopPlanner()
        PlannerServices.Server.Stop()
    End Sub
End Module

''' <summary>
''' Answers the dialogs that open while it lives: each open modal window is handed to the answer
''' function, and the text of each message box is kept in Messages.
''' </summary>
Friend Class DialogAnswerer
    Implements IDisposable
    Private WithEvents _Timer As New Timer With {.Interval = 100, .Enabled = True}
    Private ReadOnly _Answer As Action(Of Form)
    Public ReadOnly Messages As New List(Of String)

    Public Sub New(ByVal answer As Action(Of Form))
        _Answer = answer
    End Sub

    ''' <summary>Closes every message box with the given result.</summary>
    Public Sub New(ByVal result As DialogResult)
        Me.New(Sub(f) f.DialogResult = result)
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _Timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal AndAlso f.Visible Then
                Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(f)))
                _Answer(f)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Timer.Dispose()
    End Sub
End Class

''' <summary>Drives a setup program's form as a user would: its controls are reached through the form's fields.</summary>
Public MustInherit Class SetupFormTests
    Protected _Form As Form

    Protected Function Find(Of T)(ByVal name As String) As T
        Return CType(_Form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(_Form), T)
    End Function

    Protected Sub LogIn(ByVal user As String, ByVal password As String)
        Find(Of TextEdit)("TextEdit1").Text = user
        Find(Of TextEdit)("TextEdit2").Text = password
        Click("SimpleButton1")
    End Sub

    ''' <summary>Logs in as a user who presses Enter in the password box.</summary>
    Protected Sub LogInWithEnter(ByVal user As String, ByVal password As String)
        Find(Of TextEdit)("TextEdit1").Text = user
        Find(Of TextEdit)("TextEdit2").Text = password
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Find(Of TextEdit)("TextEdit2"), {New KeyPressEventArgs(ChrW(13))})
    End Sub

    Protected Sub Click(ByVal button As String)
        Find(Of Button)(button).PerformClick()
    End Sub

    ''' <summary>A mouse click on a control that has no PerformClick.</summary>
    Protected Shared Sub Click(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {EventArgs.Empty})
    End Sub

    Protected Function Items(ByVal list As String) As String()
        Return Find(Of ListBoxControl)(list).Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()
    End Function

    Protected Function Page(ByVal index As Integer) As XtraTabPage
        Return Find(Of XtraTabControl)("XtraTabControl1").TabPages(index)
    End Function

    Protected Sub ShowPage(ByVal index As Integer)
        Find(Of XtraTabControl)("XtraTabControl1").SelectedTabPage = Page(index)
    End Sub
End Class
