Imports System.Collections.ObjectModel
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices
Imports Xunit

''' <summary>The starter's (005) checks of the command line that the host products give it.</summary>
Public Class StarterTests
    ''' <summary>
    ''' The cases give no arguments, a known product GUID with four arguments, a lowercase product
    ''' GUID with three, and an unknown product GUID with four.
    ''' </summary>
    <Theory>
    <InlineData("", "Programmet startes fra TelsaLia og mangler argumenter.")>
    <InlineData("C2F38915-7F6A-4FFB-AD8E-E25DD0D39DD6 x 1 ola", "Forventet flere argumenter i commandline.")>
    <InlineData("b5e3521c-5fae-4186-9871-7bf4c45ab4e2 x 1", "Forventet flere argumenter i commandline.")>
    <InlineData("11111111-5FAE-4186-9871-7BF4C45AB4E2 x 1 ola", "Ukjent produkt: 11111111-5FAE-4186-9871-7BF4C45AB4E2")>
    Public Sub WrongArguments_GiveTheirMessageAndEndTheProgram(ByVal commandLine As String, ByVal message As String)
        Dim starter As Assembly = Assembly.Load("TelsaLiaPlannerSynronizeStarter")
        ' Passing True lets Activator call a constructor that is not public.
        Dim app As Object = Activator.CreateInstance(starter.GetType("TelsaLia.Planner.Synronize.Starter.My.MyApplication"), True)
        ' RemoveEmptyEntries turns the empty command line into zero arguments, not one empty
        ' argument.
        Dim e As New StartupEventArgs(New ReadOnlyCollection(Of String)(commandLine.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)))
        Using answers As New DialogAnswerer(DialogResult.OK)
            ' The Startup handler is called directly with no sender, so the application never has
            ' to run.
            app.GetType().GetMethod("MyApplication_Startup", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, {Nothing, e})
            Assert.Equal({message}, answers.Messages)
        End Using
        ' The handler refuses the start by setting Cancel on the event arguments it was given.
        Assert.True(e.Cancel)
    End Sub
End Class
