' Runs one synchronization session from a tray-icon form and then closes it. The Load handler
' chooses the tray text and balloon from the calling product's GUID, then checks the license. If
' the license is valid, it runs the sync and tells the user when events changed. The Load handler
' always disposes the tray icon and closes the form, whether the sync succeeds or fails. A timer
' steps the tray icon through eight frames, using _IconNow as shared state.
Imports log4net
Imports System.Reflection

Public Class fStarter

    ''' <summary>
    ''' Both GUIDs are upper case because they are compared against the upper-cased text of
    ''' ProductGuid.
    ''' </summary>
    Public Const LABSAK_PRODUCTID As String = "B5E3521C-5FAE-4186-9871-7BF4C45AB4E2"
    Public Const LABWORSHIP_PRODUCTID As String = "C2F38915-7F6A-4FFB-AD8E-E25DD0D39DD6"

    ''' <summary>
    ''' Index of the next tray animation frame, from 0 to 7 when used.
    ''' </summary>
    Private _IconNow As Integer
    Private Shared log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub fStarter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            If log.IsDebugEnabled Then log.Debug("Synchronizing is starting. Calling application: " + My.Application.SyncSession.ProductGuid.ToString())

            _IconNow = 0

            ' Guid.ToString returns lowercase hex, so without UCase neither product constant would
            ' ever match.
            Select Case UCase(My.Application.SyncSession.ProductGuid.ToString())
                Case LABWORSHIP_PRODUCTID
                    NotifyIcon1.Text = My.Resources.UIResources.WorshipTrayText
                Case LABSAK_PRODUCTID
                    NotifyIcon1.Text = "TelsaLia Saksbehandler synkroniserer med Medarbeideren"
                Case Else
                    NotifyIcon1.Text = My.Resources.UIResources.TrayText
            End Select

            Dim sync As TelsaLia.Planner.Syncronize.TelsaLiaPlannerSyncronize = New TelsaLia.Planner.Syncronize.TelsaLiaPlannerSyncronize(My.Application.SyncSession)
            ' If license validation fails, no sync runs and no message appears, but the form still
            ' disposes the icon and closes below.
            If (sync.ValidateLicense()) Then


                Select Case UCase(My.Application.SyncSession.ProductGuid.ToString())
                    Case LABWORSHIP_PRODUCTID
                        NotifyIcon1.BalloonTipText = My.Resources.UIResources.WorshipBalloonText
                        NotifyIcon1.BalloonTipTitle = My.Resources.UIResources.BalloonTitle
                        NotifyIcon1.ShowBalloonTip(1000)
                    Case LABSAK_PRODUCTID
                        NotifyIcon1.BalloonTipText = "TelsaLia Saksbehandler synkroniserer med Medarbeideren, du kan fortsette å arbeide."
                        NotifyIcon1.BalloonTipTitle = "TelsaLia Synkronisering"
                        NotifyIcon1.ShowBalloonTip(1000)
                    ' Unknown products get no balloon tip.
                    Case Else
                End Select


                With sync
                    .doLPSynch(My.Application.SyncSession.ProductGuid.ToString().ToUpper())

                    ' Only the two known products get a change notice; any other product gets
                    ' none.
                    If sync.LPHasChangedLWEvents Then
                        Select Case My.Application.SyncSession.ProductGuid.ToString().ToUpper()
                            Case LABSAK_PRODUCTID
                                MsgBox("Ett eller flere møter har blitt oppdatert med nytt møtetidspunkt fra Medarbeideren.", MsgBoxStyle.Information)
                            Case LABWORSHIP_PRODUCTID
                                MsgBox(My.Resources.UIResources.WorshipEventsChanged, MsgBoxStyle.Information)

                        End Select
                    End If
                End With
            End If

        Catch ex As Exception
            If (log.IsDebugEnabled) Then log.Debug("Error in fStartup.Load: " & ex.Message)
            ' The error is logged only when debug logging is on, but it is always shown to the
            ' user.
            MsgBox("Error starting syncronization: " & ex.Message, MsgBoxStyle.Critical)
        End Try

        ' This runs after both success and failure, so the tray icon is removed before the form
        ' closes.
        NotifyIcon1.Dispose()
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' The index is wrapped before use. For example, at 7 it shows SyncIcon7 and becomes 8, so
        ' the next tick resets it to 0.
        If (_IconNow = 8) Then
            _IconNow = 0
        End If

        Try
            Select Case _IconNow
                Case 0
                    NotifyIcon1.Icon = My.Resources.SyncIcon0
                Case 1
                    NotifyIcon1.Icon = My.Resources.SyncIcon1
                Case 2
                    NotifyIcon1.Icon = My.Resources.SyncIcon2
                Case 3
                    NotifyIcon1.Icon = My.Resources.SyncIcon3
                Case 4
                    NotifyIcon1.Icon = My.Resources.SyncIcon4
                Case 5
                    NotifyIcon1.Icon = My.Resources.SyncIcon5
                Case 6
                    NotifyIcon1.Icon = My.Resources.SyncIcon6
                Case 7
                    NotifyIcon1.Icon = My.Resources.SyncIcon7

            End Select
        Catch ex As Exception

        End Try

        _IconNow = _IconNow + 1
    End Sub

End Class
