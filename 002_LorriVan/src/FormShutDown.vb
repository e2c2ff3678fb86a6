' Counts down a configured number of minutes before the machine is shut down, rebooted, put to
' sleep or hibernated, as chosen by _ShutDownMode and _RqHiber. _MeShow resets the count, shows
' the form and starts the timer, and each tick rewrites the warning label. When the count expires,
' the mode is handed to another thread through _QDown, guarded by _LockDown. The immediate button
' instead calls _ShutDown_Reboot directly after confirmation.
Imports System.Threading

Public Class FormShutDown

#Region "定数:ローカル"

#End Region

#Region "変数:ローカル"

    ''' <summary>
    ''' Remaining count in timer ticks, starting at _RqConfTime * 60 and shown as minutes and
    ''' seconds.
    ''' </summary>
    Private _Zan As Integer
    Private _First As Boolean

#End Region

#Region "コンストラクタ"

    Public Sub New()
        InitializeComponent()
        ' Every show or hide of this form adjusts the shared sub-form counter in
        ' Me_VisibleChanged.
        AddHandler Me.VisibleChanged, AddressOf Me_VisibleChanged
    End Sub

#End Region

#Region "イベント:フォーム内"

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) _
            Handles MyBase.Load
        Try
            Me.Text = _VerStr & " シャットダウン"
            Me.Owner = _FormMain
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As EventArgs) _
            Handles MyBase.Shown
        Try
            _Zan = _RqConfTime * 60
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _B_Immed_Click(ByVal sender As Object, ByVal e As EventArgs) _
            Handles _B_Immed.Click
        Try
            ' Modes 3 and above share one prompt, choosing hibernate or sleep wording from
            ' _RqHiber. Any other mode value proceeds without asking. Declining leaves the
            ' countdown running.
            If _ShutDownMode = 1 Then
                If MsgBox("本当にシャットダウンしてよろしいですか？", _
                          MsgBoxStyle.OkCancel, "シャットダウン確認") <> MsgBoxResult.Ok Then
                    Exit Sub
                End If
            ElseIf _ShutDownMode = 2 Then
                If MsgBox("本当に再起動してよろしいですか？", _
                          MsgBoxStyle.OkCancel, "再起動確認") <> MsgBoxResult.Ok Then
                    Exit Sub
                End If
            ElseIf _ShutDownMode >= 3 Then
                If _RqHiber Then
                    If MsgBox("本当に休止してよろしいですか？", _
                              MsgBoxStyle.OkCancel, "休止確認") <> MsgBoxResult.Ok Then
                        Exit Sub
                    End If
                Else
                    If MsgBox("本当にスリープしてよろしいですか？", _
                              MsgBoxStyle.OkCancel, "スリープ確認") <> MsgBoxResult.Ok Then
                        Exit Sub
                    End If
                End If
            End If
            
            ' Stopping the timer first keeps the countdown from also enqueuing a request for the
            ' same action.
            _Tim_ShtDwn.Stop()
            Me.Hide()
            _ShutDown_Reboot(_ShutDownMode)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _B_OK_Click(ByVal sender As Object, ByVal e As EventArgs) _
            Handles _B_OK.Click
        Try
            ' Only minimizes the form, so _Tim_ShtDwn keeps counting and the action still happens
            ' at zero.
            Me.WindowState = FormWindowState.Minimized
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _B_Cnl_Click(ByVal sender As Object, ByVal e As EventArgs) _
            Handles _B_Cnl.Click
        Try
            _Tim_ShtDwn.Stop()
            Me.Hide()
        Catch ex As Exception
            _LogOut(ex)
        End Try
        
    End Sub

    Private Sub _Tim_ShtDwn_Tick(ByVal sender As Object, ByVal e As EventArgs) _
            Handles _Tim_ShtDwn.Tick
        Try
            _Zan -= 1
            If _Zan = 0 Then
                _Tim_ShtDwn.Stop()
                Me.Hide()
                _Write_Ini()
                Application.DoEvents()
                ' TryEnter does not wait: if another thread holds _LockDown, nothing is enqueued
                ' for this expiry. Pulse wakes a thread waiting on _LockDown so it can take the
                ' mode from _QDown.
                If Monitor.TryEnter(_LockDown) Then
                    _QDown.Enqueue(_ShutDownMode)
                    Monitor.Pulse(_LockDown)
                    Monitor.Exit(_LockDown)
                End If
                ' Restores the full count, so the label written below shows the reset time rather
                ' than zero.
                _Zan = _RqConfTime * 60
            End If
            Select Case _ShutDownMode
                Case 1
                    ' Example: with _RqConfTime = 2, the first tick leaves _Zan at 119, shown as 1
                    ' minute 59 seconds. Modes outside 1 to 4 leave the label unchanged.
                    _L_Warn.Text = "後" & (_Zan \ 60).ToString _
                        & "分" & (_Zan Mod 60).ToString & "秒でシャットダウンします"
                Case 2
                    _L_Warn.Text = "後" & (_Zan \ 60).ToString _
                        & "分" & (_Zan Mod 60).ToString & "秒で再起動します"
                Case 3
                    If _RqHiber Then
                        _L_Warn.Text = "後" & (_Zan \ 60).ToString _
                            & "分" & (_Zan Mod 60).ToString & "秒で休止します"
                    Else
                        _L_Warn.Text = "後" & (_Zan \ 60).ToString _
                            & "分" & (_Zan Mod 60).ToString & "秒でスリープします"
                    End If
                Case 4
                    If _RqHiber Then
                        _L_Warn.Text = "後" & (_Zan \ 60).ToString _
                            & "分" & (_Zan Mod 60).ToString & "秒で休止(復帰)します"
                    Else
                        _L_Warn.Text = "後" & (_Zan \ 60).ToString _
                             & "分" & (_Zan Mod 60).ToString & "秒でスリープ(復帰)します"
                    End If
            End Select
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "メソッド:フォーム内"

    Public Sub _MeTop()
        Try
            SetWindowPos(Me.Handle, pos.HWND_TOPMOST, 0, 0, 0, 0, &H453)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Public Sub _MeShow()
        Try
            _B_Cnl.Focus()
            ' Resetting here makes each reopening start from the full time, not from what a
            ' cancelled countdown left.
            _Zan = _RqConfTime * 60
            Me.Show()
            _SetTopMost(5)
            _Tim_ShtDwn.Start()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

    Private Sub Me_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If Me.Visible Then
                ' _SubFormVisible is cleared only when the count returns to zero while the main
                ' form is visible.
                _SubFormCnt = _SubFormCnt + 1
                _SubFormVisible = True
            Else
                _SubFormCnt = _SubFormCnt - 1
                If _FormMain.Visible AndAlso _SubFormCnt = 0 Then
                    _SubFormVisible = False
                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
End Class
