''' <summary>
''' The interactive planner logon: asks the planner user name and password, checks them with the
''' SSO service at SSOUrl and, when they are accepted, fills the user's planner name, password and
''' id. A rejected login says so and asks again; Cancel gives False.
''' </summary>
Public Class SSOLogOn
    Private _User As cUser
    Private _SSOUrl As String

    Public Sub New(ByVal User As cUser, ByVal SSOUrl As String)
        _User = User
        _SSOUrl = SSOUrl
    End Sub

    Public Function LogOnToSSO() As Boolean
        Dim dlg As New Form With {.Text = "Pålogging", .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen, .Width = 320, .Height = 150, .MaximizeBox = False, .MinimizeBox = False}
        Dim txtUser As New TextBox With {.Name = "txtUser", .Left = 100, .Top = 12, .Width = 190, .Text = _User.LPUserName}
        Dim txtPassword As New TextBox With {.Name = "txtPassword", .Left = 100, .Top = 42, .Width = 190, .PasswordChar = "*"c}
        Dim btnOK As New Button With {.Text = "OK", .Left = 130, .Top = 75, .DialogResult = DialogResult.OK}
        Dim btnCancel As New Button With {.Text = "Avbryt", .Left = 215, .Top = 75, .DialogResult = DialogResult.Cancel}
        dlg.Controls.AddRange(New Control() {New Label With {.Text = "Brukernavn:", .Left = 10, .Top = 15, .Width = 85}, txtUser, New Label With {.Text = "Passord:", .Left = 10, .Top = 45, .Width = 85}, txtPassword, btnOK, btnCancel})
        dlg.AcceptButton = btnOK
        dlg.CancelButton = btnCancel
        Do While dlg.ShowDialog() = DialogResult.OK
            Dim SSo As New com.mylabora.wsu.SSO
            SSo.Url = _SSOUrl
            Dim LPGuid As Guid = SSo.AuthUser(txtUser.Text, txtPassword.Text)
            If LPGuid <> Guid.Empty Then
                _User.LPUserName = txtUser.Text
                _User.LPPassWord = txtPassword.Text
                _User.LPUserGuid = LPGuid
                Return True
            End If
            MsgBox("Feil brukernavn eller passord.", MsgBoxStyle.Exclamation)
        Loop
        Return False
    End Function
End Class
