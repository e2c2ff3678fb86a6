' Runs two stopwatches whose timers add up elapsed milliseconds on the timer's thread, show the
' total as HH:MM:SS:mmm through an Invoke onto the form's thread, and queue spoken minute or
' ten-second announcements into the shared _QVoice queue. The start, reset and close buttons set
' the running flags and start or stop the timers. When the flip-flop option is on, the two start
' buttons are linked, so that after any press exactly one watch runs, and one count may be zeroed.
' Showing and hiding the form updates the shared sub-form counters, and other classes bring the
' form forward through _MeShow and _MeTop.
Imports System.Threading

Public Class FormStopW

    ''' <summary>
    ''' _Work1 and _Work2 track whether each timer is running and decide whether a start press stops
    ''' or starts it.
    ''' </summary>
    Private _Work1 As Boolean
    Private _Work2 As Boolean
    Private _MinRead As Boolean
    Private _SecRead As Boolean
    Private _FlipFlop As Boolean
    Private _Reset As Boolean
    ''' <summary>
    ''' _First makes the centring in Me_Shown run only on the first Shown event, and _NoWork is held
    ''' True while one start handler toggles the other watch.
    ''' </summary>
    Private _First As Boolean
    Private _NoWork As Boolean
    ''' <summary>
    ''' _StrTime1 and _StrTime2 hold the offset-adjusted time of the last start or tick, and _TTS1
    ''' and _TTs2 hold the accumulated milliseconds; an Integer holds about 596 hours of
    ''' milliseconds.
    ''' </summary>
    Private _StrTime1 As DateTime
    Private _StrTime2 As DateTime
    Private _TTS1 As Integer
    Private _TTs2 As Integer
    ''' <summary>
    ''' These hold the last second-resolution text each watch checked for announcements, so several
    ''' ticks within one second produce at most one announcement.
    ''' </summary>
    Private _PrvStr1 As String
    Private _PrvStr2 As String

    'このフォームコードはフォームが作成されたスレッドで実行されます。
    '入力/出力を待機し、フォームの内容を更新する必要が生じるプロシージャ、
    '例えばソケットやパイプからの入力を待機している場合、
    'Invokeで呼び出す必要があります。
    Private Delegate Sub _DelegateStr(ByVal _Str As String)

#Region "クラスで消えるのを回避"
    ''' <summary>
    ''' Each new instance is added to the shared list as a WeakReference under a lock, so the list
    ''' itself does not keep forms alive.
    ''' </summary>
    Private Shared __ENCList As New ArrayList
    Public Sub New()
        SyncLock __ENCList
            __ENCList.Add(New WeakReference(Me))
        End SyncLock
        InitializeComponent()
    End Sub
#End Region

#Region "FormMain"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '作業=======================================================
            Me.Text = _VerStr & " ストップウォッチ"
            ' The main form becomes the owner, and both timers are stopped so nothing counts until
            ' a start button is pressed.
            Me.Owner = _FormMain
            _Tim1.Stop()
            _Tim2.Stop()
            '===========================================================
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            'TOP移動は一度でよい===================================

            If _First = True Then Exit Sub
            _First = True
            Dim _CenterX As Integer
            Dim _CenterY As Integer
            ' The form is centred on the first display rectangle if there is one. For example, a
            ' display at Left 1920 and Width 1920 with a 400-wide form gives X = 1920 + 760 =
            ' 2680.
            If _DispRectList.Count > 0 Then
                _CenterX = _DispRectList.Item(0).Left + CInt((_DispRectList.Item(0).Width - Me.Width) / 2)
                _CenterY = _DispRectList.Item(0).Top + CInt((_DispRectList.Item(0).Height - Me.Height) / 2)
            Else
                _CenterX = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
                _CenterY = (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2
            End If
            Me.Location = New Point(_CenterX, _CenterY)

            '===========================================================
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub Me_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        Try
            '// サブフォーム表示非表示による数カウント============================
            If Me.Visible = True Then
                ' _SubFormCnt counts visible sub-forms across the program.
                _SubFormCnt += 1
                _SubFormVisible = True
            Else
                _SubFormCnt -= 1
                ' The flag is cleared only when the last sub-form hides while the main form is
                ' visible.
                If _FormMain.Visible = True AndAlso _SubFormCnt = 0 Then _SubFormVisible = False
            End If
            '================================================================
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

    Private Sub _B_Start1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Start1.Click
        Try
            If _Work1 = True Then
                _Work1 = False
                _Tim1.Stop()
                _B_Start1.Text = "開始"
                ' With reset on, stopping a watch in flip-flop mode zeroes its own count, while
                ' starting it zeroes the other watch.
                If _FlipFlop = True AndAlso _Reset = True Then
                    _TTS1 = 0
                    _L_Time1.Text = "00:00:00:000"
                End If
            Else
                _Work1 = True
                ' The start time is taken from the same offset clock as the ticks, so the offset
                ' cancels out in each tick's difference as long as it does not change between
                ' ticks.
                _StrTime1 = Now.AddMinutes(_RqOffsetTime)
                _Tim1.Start()
                _B_Start1.Text = "停止"
                If _FlipFlop = True AndAlso _Reset = True Then
                    _TTs2 = 0
                    _L_Time2.Text = "00:00:00:000"
                End If
            End If
            ' After the press, if both watches are in the same state, the other watch is toggled
            ' directly rather than through its Click handler. For example, if watch 1 runs and
            ' watch 2 is stopped, pressing start 1 stops watch 1, and then watch 2 starts.
            If _FlipFlop = True AndAlso Not _NoWork AndAlso _Work1 = _Work2 Then
                _NoWork = True
                If _Work2 = True Then
                    _Work2 = False
                    _Tim2.Stop()
                    _B_Start2.Text = "開始"
                Else
                    _Work2 = True
                    _StrTime2 = Now.AddMinutes(_RqOffsetTime)
                    _Tim2.Start()
                    _B_Start2.Text = "停止"
                End If
                _NoWork = False
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _B_Start2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Start2.Click
        Try
            If _Work2 = True Then
                _Work2 = False
                _Tim2.Stop()
                _B_Start2.Text = "開始"
                If _FlipFlop = True AndAlso _Reset = True Then
                    _TTs2 = 0
                    _L_Time2.Text = "00:00:00:000"
                End If
            Else
                _Work2 = True
                _StrTime2 = Now.AddMinutes(_RqOffsetTime)
                _Tim2.Start()
                _B_Start2.Text = "停止"
                If _FlipFlop = True AndAlso _Reset = True Then
                    _TTS1 = 0
                    _L_Time1.Text = "00:00:00:000"
                End If
            End If
            ' This mirrors the step in _B_Start1_Click: equal states after the press mean watch 1
            ' is flipped so the two watches stay opposite.
            If _FlipFlop = True AndAlso Not _NoWork AndAlso _Work1 = _Work2 Then
                _NoWork = True
                If _Work1 = True Then
                    _Work1 = False
                    _Tim1.Stop()
                    _B_Start1.Text = "開始"
                Else
                    _Work1 = True
                    _StrTime1 = Now.AddMinutes(_RqOffsetTime)
                    _Tim1.Start()
                    _B_Start1.Text = "停止"
                End If
                _NoWork = False
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A reset stops the watch as well as zeroing it, so the next start counts from zero.
    ''' </summary>
    Private Sub _B_Reset1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Reset1.Click
        Try
            _TTS1 = 0
            _Work1 = False
            _Tim1.Stop()
            _B_Start1.Text = "開始"
            _L_Time1.Text = "00:00:00:000"
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _B_Reset2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Reset2.Click
        Try
            _TTs2 = 0
            _Work2 = False
            _Tim2.Stop()
            _B_Start2.Text = "開始"
            _L_Time2.Text = "00:00:00:000"
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Both watches are stopped and zeroed before the form is hidden, not closed, so a later
    ''' _MeShow finds the form with both watches stopped and zeroed.
    ''' </summary>
    Private Sub _B_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Close.Click
        Try
            _Work1 = False
            _Tim1.Stop()
            _B_Start1.Text = "開始"
            _TTS1 = 0
            _L_Time1.Text = "00:00:00:000"
            _Work2 = False
            _Tim2.Stop()
            _B_Start2.Text = "開始"
            _TTs2 = 0
            _L_Time2.Text = "00:00:00:000"

            Me.Hide()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _ChkB_MinRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ChkB_MinRead.Click
        Try
            _MinRead = _ChkB_MinRead.Checked
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _ChkB_SecRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ChkB_SecRead.Click
        Try
            _SecRead = _ChkB_SecRead.Checked
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _ChkB_Flip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ChkB_Flip.Click
        Try
            ' Turning flip-flop off also disables the reset option, since _Reset is read only
            ' together with _FlipFlop.
            _FlipFlop = _ChkB_Flip.Checked
            _ChkB_Reset.Enabled = _FlipFlop
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _ChkB_Reset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ChkB_Reset.Click
        Try
            _Reset = _ChkB_Reset.Checked
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _Tim1_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles _Tim1.Elapsed
        Dim _Sp As TimeSpan
        Dim _HH As Integer
        Dim _MM As Integer
        Dim _SS As Integer
        Dim _MSS As Integer
        Dim _Str As String
        Dim _Str2 As String
        Try
            ' Each tick adds only the time since the previous tick and then moves the mark
            ' forward, so the total grows by the real interval whatever the timer period.
            _Sp = Now.AddMinutes(_RqOffsetTime).Subtract(_StrTime1)
            _StrTime1 = Now.AddMinutes(_RqOffsetTime)
            _TTS1 = _TTS1 + CInt(_Sp.TotalMilliseconds)
            ' Int floors the divisions. For example, 3,725,500 ms gives HH 1, MM 125,500/60,000 =
            ' 2, SS 5,500/1,000 = 5 and MSS 500, so the label shows "01:02:05:500".
            _HH = Int(_TTS1 / 3600000)
            _MM = Int((_TTS1 - _HH * 3600000) / 60000)
            _SS = Int((_TTS1 Mod 60000) / 1000)
            _MSS = _TTS1 Mod 1000
            _Str = _HH.ToString("00") & ":" & _MM.ToString("00") & ":" & _SS.ToString("00") & ":" & _MSS.ToString("000")

            ' The Elapsed handler may run on a thread other than the form's, so the label is
            ' updated through Invoke when needed.
            If Me.InvokeRequired Then
                Me.Invoke(New _DelegateStr(AddressOf _Label1Chg), _Str)
            Else
                _Label1Chg(_Str)
            End If

            ' No pulse or announcement is made while both minutes and seconds are zero, such as in
            ' the first second or on each whole hour.
            If _MM <> 0 OrElse _SS <> 0 Then
                _Str2 = _HH.ToString("00") & ":" & _MM.ToString("00") & ":" & _SS.ToString("00")

                ' TryEnter does not block the timer thread. The monitor is pulsed only when it can
                ' be taken at once, which wakes one waiting thread, and otherwise the step is
                ' skipped.
                If Monitor.TryEnter(_LockVoice) = True Then Monitor.Pulse(_LockVoice) : Monitor.Exit(_LockVoice)
                If Monitor.TryEnter(_QVoice) = True Then Monitor.Pulse(_QVoice) : Monitor.Exit(_QVoice)

                If _Str2 <> _PrvStr1 Then
                    _PrvStr1 = _Str2
                    ' A minute is announced once, on the second its count turns over, for example
                    ' at 00:03:00.
                    If _MinRead = True AndAlso _SS = 0 Then
                        _VoiceData = "<NUMK VAL=" & _MM.ToString & " COUNTER=ふん>。"
                        _QVoice.Enqueue(_VoiceData)
                        SyncLock _QVoice
                            Monitor.Pulse(_QVoice)
                        End SyncLock
                    End If
                    ' When minute reading is off, every multiple of ten seconds is spoken. When it
                    ' is on, this reduces to SS <> 0, so at 00:03:00 only the minute is spoken,
                    ' while 00:03:30 speaks thirty seconds.
                    If _SecRead = True AndAlso _SS Mod 10 = 0 AndAlso Not (_MinRead = True AndAlso Not (_MinRead = True AndAlso _SS <> 0)) Then
                        _VoiceData = "<NUMK VAL=" & _SS.ToString & " COUNTER=びょう>。"
                        _QVoice.Enqueue(_VoiceData)
                        SyncLock _QVoice
                            Monitor.Pulse(_QVoice)
                        End SyncLock
                    End If
                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _Tim2_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles _Tim2.Elapsed
        Dim _Sp As TimeSpan
        Dim _HH As Integer
        Dim _MM As Integer
        Dim _SS As Integer
        Dim _MSS As Integer
        Dim _Str As String
        Dim _Str2 As String
        Try
            _Sp = Now.AddMinutes(_RqOffsetTime).Subtract(_StrTime2)
            _StrTime2 = Now.AddMinutes(_RqOffsetTime)
            _TTs2 = _TTs2 + CInt(_Sp.TotalMilliseconds)

            _HH = Int(_TTs2 / 3600000)
            _MM = Int((_TTs2 - _HH * 3600000) / 60000)
            _SS = Int((_TTs2 Mod 60000) / 1000)
            _MSS = _TTs2 Mod 1000
            _Str = _HH.ToString("00") & ":" & _MM.ToString("00") & ":" & _SS.ToString("00") & ":" & _MSS.ToString("000")

            If Me.InvokeRequired Then
                Me.Invoke(New _DelegateStr(AddressOf _Label2Chg), _Str)
            Else
                _Label2Chg(_Str)
            End If

            ' Watch 2 speaks only in flip-flop mode or while watch 1 is stopped, so two
            ' independently running watches never both queue announcements.
            If _FlipFlop = True OrElse Not _Work1 Then
                If _MM <> 0 OrElse _SS <> 0 Then
                    If Monitor.TryEnter(_LockVoice) = True Then Monitor.Pulse(_LockVoice) : Monitor.Exit(_LockVoice)
                    If Monitor.TryEnter(_QVoice) = True Then Monitor.Pulse(_QVoice) : Monitor.Exit(_QVoice)

                    _Str2 = _HH.ToString("00") & ":" & _MM.ToString("00") & ":" & _SS.ToString("00")
                    If _Str2 <> _PrvStr2 Then
                        _PrvStr2 = _Str2
                        If _MinRead = True AndAlso _SS = 0 Then
                            _VoiceData = "<NUMK VAL=" & _MM.ToString & " COUNTER=ふん>。"
                            _QVoice.Enqueue(_VoiceData)
                            SyncLock _QVoice
                                Monitor.Pulse(_QVoice)
                            End SyncLock
                        End If
                        If _SecRead = True AndAlso _SS Mod 10 = 0 AndAlso Not (_MinRead = True AndAlso Not (_MinRead = True AndAlso _SS <> 0)) Then
                            _VoiceData = "<NUMK VAL=" & _SS.ToString & " COUNTER=びょう>。"
                            _QVoice.Enqueue(_VoiceData)
                            SyncLock _QVoice
                                Monitor.Pulse(_QVoice)
                            End SyncLock
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    ''' <summary>
    ''' _Label1Chg and _Label2Chg are the delegate targets and must run on the form's thread,
    ''' because they write to the labels.
    ''' </summary>
    Public Sub _Label1Chg(ByVal _Str As String)
        Try
            _L_Time1.Text = _Str
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Public Sub _Label2Chg(ByVal _Str As String)
        Try
            _L_Time2.Text = _Str
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    '   part For other class
    Public Sub _MeTop()
        Try
            ' The window is first put in the topmost band, then placed with insert-after 0. The
            ' flags keep its size and position and avoid activating it.
            SetWindowPos(MyBase.Handle, pos.HWND_TOPMOST, 0, 0, 0, 0, &H453)
            SetWindowPos(MyBase.Handle, 0, 0, 0, 0, 0, &H453)  '&H1 & &H2 & &H10 & &H40 & &H400 = 453 hex
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Other classes call this to show the form again after the close button hid it.
    ''' </summary>
    Public Sub _MeShow()
        Try
            MyBase.Show()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
End Class
