''' <summary>
''' Shows a message in a label as an owned, centered dialog and hides it again on a click, on a text
''' change, or when one of two display timers runs out. _Dlg_Show sets the text, shows the form and
''' starts the timer chosen by whether _FormTempTim is visible. The interval comes in seconds from
''' _ChkLim or from the shared request settings. Showing and hiding update the shared _SubFormCnt
''' and _SubFormVisible, so the count rises and falls with each visibility change.
''' </summary>
Public Class FormMsgDialog

#Region "生成・破棄"
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

    End Sub

#End Region 'End of "生成・破棄"

#Region "フォームロード"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Owning the dialog by _FormMain ties it to the main form's window while both stay
            ' usable.
            Me.Owner = _FormMain    'モードレス化 
            Me._Tim_Disp_Scd.Stop()
            Me._Tim_Disp_Timer.Stop()
            ' Settings are in seconds and Interval is in milliseconds, so 5 becomes 5000; zero or
            ' less leaves the designer interval in place.
            If _RqDispTime_Scd > 0 Then
                Me._Tim_Disp_Scd.Interval = _RqDispTime_Scd * 1000
            End If
            If _RqDispTime_Timer > 0 Then
                Me._Tim_Disp_Timer.Interval = _RqDispTime_Timer * 1000
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region 'End of "フォームロード"

#Region "表示・非表示"
    Private Sub Me_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            If Me.Visible = True Then
                _SubFormCnt = _SubFormCnt + 1
                _SubFormVisible = True
                ' Centers on the rectangle selected by _CurDispPos; for example, a 1920x1080 area
                ' at (1920,0) and a 400x200 form give (2680,440).
                If _DispRectList.Count > 0 Then
                    Dim x, y, Width, Height As Integer
                    x = _DispRectList(_CurDispPos).Left
                    y = _DispRectList(_CurDispPos).Top
                    Width = _DispRectList(_CurDispPos).Width
                    Height = _DispRectList(_CurDispPos).Height
                    Me.Location = New System.Drawing.Point(x + CInt((Width - Me.Width) / 2), y + CInt((Height - Me.Height) / 2))
                Else
                    Me.Location = New System.Drawing.Point(CInt((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2), CInt((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2))
                End If
            Else
                _SubFormCnt = _SubFormCnt - 1
                ' _SubFormVisible is cleared only once no shown dialogs remain and the main form
                ' is visible.
                If _FormMain.Visible = True AndAlso _SubFormCnt = 0 Then
                    _SubFormVisible = False
                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region 'End of "表示・非表示"

#Region "フォームクリック"
    Private Sub _L_Scd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _L_Scd.Click
        Try
            Me._Tim_Disp_Scd.Stop()
            Me._Tim_Disp_Timer.Stop()
            Me.Hide()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _L_Scd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _L_Scd.TextChanged
        Try
            ' Assigning the collapsed text raises this handler again while the text still changes,
            ' so three line breaks in a row end as one.
            Me._L_Scd.Text = Me._L_Scd.Text.Replace(vbCrLf & vbCrLf, vbCrLf)
            Me._Tim_Disp_Scd.Stop()
            Me._Tim_Disp_Timer.Stop()
            Me.Hide()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _Tim_Disp_Scd_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles _Tim_Disp_Scd.Elapsed
        Try
            Me._Tim_Disp_Scd.Stop()
            Me.Hide()
            ' Restores the configured interval after a per-message limit set by _Dlg_Show.
            If _RqDispTime_Scd > 0 Then
                Me._Tim_Disp_Scd.Interval = _RqDispTime_Scd * 1000
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _Tim_Disp_Timer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles _Tim_Disp_Timer.Elapsed
        Try
            Me._Tim_Disp_Timer.Stop()
            Me.Hide()
            If _RqDispTime_Timer > 0 Then
                Me._Tim_Disp_Timer.Interval = _RqDispTime_Timer * 1000
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "文字列対応"
    Public Sub _Dlg_Show(ByVal _Txt As String)
        Try
            ' The limit token is taken out of the text first. Text must be set before Show,
            ' because the TextChanged handler hides the dialog.
            Dim _limit As Integer = _ChkLim(_Txt)
            Me._L_Scd.Text = _Txt
            Me.Show()
            ' The Timer variant is used only while _FormTempTim is shown; each path prefers the
            ' message's own limit, so 3 gives 3000 ms.
            If _FormTempTim.Visible = False Then
                If _limit > 0 Then
                    Me._Tim_Disp_Scd.Interval = _limit * 1000
                    Me._Tim_Disp_Scd.Start()
                Else
                    ' With no limit and no positive setting, no timer starts and the dialog stays
                    ' until it is clicked.
                    If _RqDispTime_Scd > 0 Then
                        Me._Tim_Disp_Scd.Interval = _RqDispTime_Scd * 1000
                        Me._Tim_Disp_Scd.Start()
                    End If
                End If
            Else
                If _limit > 0 Then
                    Me._Tim_Disp_Timer.Interval = _limit * 1000
                    Me._Tim_Disp_Timer.Start()
                Else
                    If _RqDispTime_Timer > 0 Then
                        Me._Tim_Disp_Timer.Interval = _RqDispTime_Timer * 1000
                        Me._Tim_Disp_Timer.Start()
                    End If
                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "前面に表示"
    Public Sub _MeTop()
        Try
            ' Puts the window into the topmost band so it stays above ordinary windows.
            SetWindowPos(Me.Handle, pos.HWND_TOPMOST, 0, 0, 0, 0, 1107)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "標準表示"
    Public Sub _MeShow()
        Try
            ' When the dialog is hidden, this raises VisibleChanged, which updates the shown count
            ' and re-centers the dialog.
            Me.Show()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

End Class
