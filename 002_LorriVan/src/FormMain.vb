' Runs the main clock window: it builds the sub-forms, lists, players and background workers on
' Load, and it keeps its own bounds in shared fields whenever it is shown, moved or resized.
' _Timer_Elapsed adds the elapsed milliseconds to one counter per job and puts job names on
' _QTimer. _BGW_Timer_DoWork waits on _LockTimer, drains that queue and reports each name, so
' _BGW_Timer_ProgressChanged runs the matching _Time_*_Work on the UI thread. The global key and
' mouse hook drives dragging, the spot translucency, the context menu and the Shift+F-key
' shortcuts. Load must finish first, because the timer jobs use the lists and objects it creates.
Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports Microsoft.Win32

Partial Public Class FormMain

    ''' <summary>
    ''' Load, LocationChanged and the hook's KeyUp and LButtonUp are wired here with AddHandler
    ''' because those handler methods have no Handles clause. The other hook events are bound by
    ''' Handles on the WithEvents field.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler LocationChanged, AddressOf Me_LocationChanged
        AddHandler Load, AddressOf Me_Load
        AddHandler _MyHook.KeyUp, AddressOf _MyHook_KeyUp
        AddHandler _MyHook.LButtonUp, AddressOf _MyHook_LButtonUp
    End Sub

    ''' <summary>
    ''' The clock time as an HHmmss integer, e.g. 14:05:37 gives 140537. It is compared with
    ''' _PrvIntTime so that "Base" is queued at most once per clock second.
    ''' </summary>
    Private _CurIntTime As Integer
    ''' <summary>
    ''' The clock time as HHmm*100, e.g. 14:05:37 gives 140500. Together with _PrvInt4 it lets the
    ''' per-minute part of _Time_Base_Work run once per minute.
    ''' </summary>
    Private _IntTime4 As Integer
    Private _PrvIntTime As Integer
    Private _PrvInt4 As Integer
    Private _PrvIntNotice As Integer
    ''' <summary>
    ''' The display index last seen by the follow-cursor logic. A move is started only when
    ''' _CurDispPos differs from it.
    ''' </summary>
    Private _PrvDispPos As Integer
    ''' <summary>
    ''' The schedule's notice time, as an integer time, that the scrolling countdown counts down to.
    ''' It is set back to 0 when the countdown ends.
    ''' </summary>
    Private _OverBase As Integer
    Private _FeedOver As Integer
    ''' <summary>
    ''' The horizontal scroll offset into _BMP_Over. Each countdown tick moves it 2 px, wrapping at
    ''' the bitmap width.
    ''' </summary>
    Private _OverDrwStart As Integer
    ''' <summary>
    ''' The cursor position at the previous once-a-second hook check.
    ''' </summary>
    Private _PrvChkPoint As Point
    Private _InMove As Boolean
    ''' <summary>
    ''' Set by DragEnter and read by DragDrop to choose between the text (URL) format and the file
    ''' list.
    ''' </summary>
    Private _DropURL As Boolean
    ''' <summary>
    ''' Guards Me_Paint against re-entry while a draw is in progress.
    ''' </summary>
    Private _InPaint As Boolean
    ''' <summary>
    ''' Cleared and set by the mouse-move and translucency code. It is read by the left-button
    ''' handler to decide whether a click over a held clock is swallowed.
    ''' </summary>
    Private _AlwCal As Boolean
    ''' <summary>
    ''' The last countdown text that was measured. The text is re-measured only when it changes,
    ''' which is about once a minute, not on every 100 ms tick.
    ''' </summary>
    Private _PrvOvrTxt As String

#Region "BaseTime"

    ''' <summary>
    ''' Tick values (100 ns units) of the last two timer callbacks. _Bit holds the milliseconds
    ''' between them.
    ''' </summary>
    Private _PrvBaseTime As Long
    Private _CurBaseTime As Long
    Private _Bit As Long

#End Region

#Region "TimerMethod"

    ''' <summary>
    ''' One millisecond accumulator per timer job. Each is set back to 0 while its run flag is off,
    ''' so a job that is switched on again waits a full interval.
    ''' </summary>
    Private _TBaseCount As Long
    Private _TTransCount As Long
    Private _TAlarmCount As Long
    Private _TNoticeCount As Long
    Private _TDelayCount As Long
    Private _THookCount As Long
    Private _TScdOvrCount As Long
    Private _TIncVolCount As Long

#End Region

    ''' <summary>
    ''' The date and time when the day's data was last taken. While it is still Date.MinValue, the
    ''' first Base tick only records the date and does not reload anything.
    ''' </summary>
    Private _ReadDt As DateTime

    ''' <summary>
    ''' Declared WithEvents so that the Handles clauses below can bind to its button, move and key
    ''' events.
    ''' </summary>
    Public WithEvents _MyHook As New OzKMHook.MyKeyMouseHook

#Region "<>"

    ''' <summary>
    ''' With several displays and follow-cursor on, the window starts at the base position;
    ''' otherwise it starts at the last saved bounds.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Try
            If _IsMultiDisp AndAlso _RqFollowCursor Then
                Bounds = New Rectangle(_FormMainBaseX, _FormMainBaseY, _FormMainBoundW, _FormMainBoundH)
            Else
                Bounds = New Rectangle(_FormMainBoundX, _FormMainBoundY, _FormMainBoundW, _FormMainBoundH)
            End If
            ' The bounds are read back after being set, so the saved fields hold the values that
            ' were actually applied and not only the ones that were asked for.
            _CheckRect = Bounds
            _FormMainBoundX = Bounds.X
            _FormMainBoundY = Bounds.Y
            _FormMainBoundW = Bounds.Width
            _FormMainBoundH = Bounds.Height
            Call _Show_MainPos()
            ' _Inzed is set before the border style changes, so the Resize events that change
            ' raises are now recorded. Before this point Resize, ResizeEnd and LocationChanged
            ' ignore everything.
            _Inzed = True
            ' Both holds on gives no border; size hold alone gives a fixed frame; size hold off
            ' gives a sizable frame with a grip.
            If _RqSizeHold Then
                If _RqPosHold Then
                    FormBorderStyle = Windows.Forms.FormBorderStyle.None
                    SizeGripStyle = Windows.Forms.SizeGripStyle.Hide
                Else
                    FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
                    SizeGripStyle = Windows.Forms.SizeGripStyle.Hide
                End If
            Else
                FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                SizeGripStyle = Windows.Forms.SizeGripStyle.Show
            End If
            _FormMainClientSizeW = ClientSize.Width
            _FormMainClientSizeH = ClientSize.Height
            ' In tray mode the window is hidden at once and the weather is not fetched here.
            If _RqTray Then
                Visible = False
            Else
                Call _Get_Weather()
            End If
            ' Seeds the hook check so that its first comparison uses a real cursor position.
            _PrvChkPoint = Cursor.Position
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub Me_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        Try
            ' While the main window is shown or a clock face is on, _SubFormVisible follows
            ' _SubFormCnt. Otherwise it is forced True, which stops the right-button handlers from
            ' opening the menu over the clock.
            If Me.Visible OrElse _RqAnalog OrElse _RqDigital Then
                If _SubFormCnt = 0 Then
                    _SubFormVisible = False
                Else
                    _SubFormVisible = True
                End If
            Else
                _SubFormVisible = True
            End If
            _IsMainVisible = Visible
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub Me_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        Try
            _InResize = True
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' After a drag-resize both the position and the size are stored. Me_Resize stores only the
    ''' size, and Me_LocationChanged stores only the position.
    ''' </summary>
    Private Sub Me_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeEnd
        Try
            _InResize = False
            If Not _Inzed Then Exit Sub
            _CheckRect = Bounds
            _FormMainClientSizeW = ClientSize.Width
            _FormMainClientSizeH = ClientSize.Height
            _FormMainBoundX = Bounds.X
            _FormMainBoundY = Bounds.Y
            _FormMainBoundW = Bounds.Width
            _FormMainBoundH = Bounds.Height
            Call _Show_MainPos()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every resize step, including the one the border-style change in Me_Shown causes. The
    ''' position is left to LocationChanged.
    ''' </summary>
    Private Sub Me_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Try
            If Not _Inzed Then Exit Sub
            _CheckRect = Bounds
            _FormMainClientSizeW = ClientSize.Width
            _FormMainClientSizeH = ClientSize.Height
            _FormMainBoundW = Width : _FormMainBoundH = Height
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The deltas are the previous cursor position minus the current one, so subtracting them moves
    ''' the window with the cursor. Moving from (100,100) to (103,98) gives (-3,2), so Left grows by
    ''' 3 and Top shrinks by 2.
    ''' </summary>
    Public Sub _FormMainMove(ByVal _DeltaX As Integer, ByVal _DeltaY As Integer)
        Try
            ' Does nothing unless a left press over the clock has armed _ReadyMove.
            If Not _ReadyMove Then Exit Sub
            ' On the first step of a drag, the window becomes opaque and the spot and its
            ' translucency timer are switched off, so they do not fight the move.
            If Not _InMove Then
                _InMove = True
                Opacity = 1.0
                _TTransRun = False
                _EnableTranslate = False
                _RqSpot = False
            End If
            Location = New Point(Left - _DeltaX, Top - _DeltaY)
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub Me_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Try
            ' Nothing is drawn when there is no bitmap, when a paint is already running, or when
            ' both the analog and the digital face are off.
            If _BMP Is Nothing OrElse _InPaint OrElse (Not _RqAnalog AndAlso Not _RqDigital) Then
                Exit Sub
            Else
                _InPaint = True
            End If
            ' TryEnter keeps the UI thread from blocking while another thread holds _LockBMP to
            ' draw the bitmap; that frame is simply skipped. Pulse wakes a thread waiting on the
            ' lock before it is released.
            If Monitor.TryEnter(_LockBMP) Then
                e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                ' The bitmap is drawn at a 4 px inset, unscaled, with nearest-neighbour sampling.
                e.Graphics.DrawImage(_BMP, 4, 4, _BMP.Width, _BMP.Height)
                Monitor.Pulse(_LockBMP)
                Monitor.Exit(_LockBMP)
            End If
            _InPaint = False
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Publishes this instance in the shared field, which the sub-forms and helpers use to
            ' reach the main window.
            _FormMain = Me
            ' Trailing separators are trimmed so that later path joins can add their own.
            _MyPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
            _VerStr = "LorriVan Ver." & Application.ProductVersion
            _SelDate = Today

            ' フォーム・リスト・ロック
            _FormOpt = New FormOpt : _FormCal = New FormCal : _FormScd = New FormScd : _FormMemo = New FormMemo
            _FormDropItem = New FormDropItem : _FormPicSel = New FormPicSel : _FormPic = New FormPic
            _FormMsgDialog = New FormMsgDialog : _FormMsgFull = New FormMsgFull : _FormShutDown = New FormShutDown
            ' The marquee is started from worker threads: its handle is made here so that they Invoke it.
            ' Mono frames a borderless form that hides its icon by 3 px, which makes its idle 1x1 size
            ' negative inside; the icon of a borderless form is never seen.
            _FormMsgFull.ShowIcon = True
            Dim _HdlMsgFull As IntPtr = _FormMsgFull.Handle
            _FormStopW = New FormStopW : _FormTempTim = New FormTempTim
            _HolidayList = New List(Of Integer) : _HolidayNameList = New List(Of String)
            _SpecialDayList = New List(Of Integer) : _SpecialDayNameList = New List(Of String)
            _IntvSetList = New List(Of _IntvSet) : _TaskSetList = New List(Of _TaskSet)
            _TicsList = New SortedList(Of Integer, Boolean) : _PlayList = New SortedList(Of String, Boolean)
            _TalkScdList = New List(Of String) : _QVoice = New Queue(Of String)
            _LockSound = New Object : _LockNotice = New Object : _LockVoice = New Object
            _DB = New ClassDB
            _WMP_Alarm = New WMPLib.WindowsMediaPlayer : _WMP_MP3 = New WMPLib.WindowsMediaPlayer
            AddHandler _WMP_MP3.PlayStateChange, AddressOf _WMP_StatusChange
            AddHandler _WMP_Alarm.PlayStateChange, AddressOf _WMP_Notice_StatusChange
            ' All three icon fields start from _NI's current icon. The mouse-button hook handlers
            ' switch among them while _RqSpot is on.
            _NI_Icon = _NI.Icon : _NI_IconL = _NI.Icon : _NI_IconR = _NI.Icon

            ' 設定とデータ
            Call _Read_Ini()
            Call _Make_Pen()
            Call _Find_DB()
            Call _Read_Holid()
            Call _Read_Intv()
            ' The chime list is built only when _Read_Intv left it empty.
            If _TicsList.Count = 0 Then Call _Make_Tick()
            Call _Read_Task()
            Call _Read_PlayList()
            Call _DB._Make_DftMemo()
            Call _DB._Read_Item()
            Call _DB._Read_Scd(Today)
            _WMP_MP3.settings.volume = _RqMP3Vol
            _WMP_Alarm.settings.volume = _RqAlarmVol1

            ' ディスプレイ
            For Each _Scr As Screen In Screen.AllScreens
                _DispRectList.Add(_Scr.Bounds)
                If _Scr.Bounds.Contains(_FormMainBoundX, _FormMainBoundY) Then _CurDispPos = _DispRectList.Count - 1
            Next
            _DispNum = _DispRectList.Count
            _IsMultiDisp = _DispNum > 1
            _PrvDispPos = _CurDispPos

            ' タイマーとワーカー
            _TAlarmInt = _AlarmLimit * 60000L : _TDelayInt = _FollowDelayTime * 1000L : _THookInt = 1000
            _TScdOvrInt = 100 : _TIncVolInt = 30000
            ' Only the Base and Hook jobs run from the start; the others are switched on by
            ' events.
            _TBaseRun = True : _THookRun = True
            _BGW_Timer.RunWorkerAsync()
            _BGW_Voice.RunWorkerAsync()
            _BGW_Down.RunWorkerAsync()
            _BGW_Log.RunWorkerAsync()
            Try
                ' The pipe setup has its own Try, so a failure here is logged and the rest of Load
                ' still runs. Clients are served by _BGW_Pipe_DoWork.
                _hPipe = CreateNamedPipe("\\.\pipe\LorriVan", 1, 0, 1, 1024, 1024, 0, IntPtr.Zero)
                Dim _BGW_Pipe As New BackgroundWorker
                AddHandler _BGW_Pipe.DoWork, AddressOf _BGW_Pipe_DoWork
                _BGW_Pipe.RunWorkerAsync()
            Catch ex As Exception
                Call _LogOut(ex)
            End Try
            AddHandler SystemEvents.PowerModeChanged, AddressOf _SysResume
            Call _GetVol()
            ' The volume found at start is kept so that FormClosing can put it back.
            _OrgVolR = _CurVolR : _OrgVolL = _CurVolL
            Call _NewHook()
            Call _Dsp()
            If _RqStartVoice AndAlso _StartVoice <> "" Then
                ' %date% becomes the month and day in the M月d日 pattern, and %dow% becomes the
                ' weekday name of the current culture.
                _TalkScdList.Add(_StartVoice.Replace("%date%", Today.ToString("M月d日")).Replace("%dow%", Today.ToString("dddd")))
                Call _Talk_Scd()
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>設定フォームのデバッグ用ラベルにメインフォームの位置と大きさを出す</summary>
    Private Sub _Show_MainPos()
        ' Writes to a label on _FormOpt, so it needs _FormOpt, which Load creates before Me_Shown
        ' runs.
        _FormOpt._L_MainPos.Text = " Form Main Bounds = [ " _
                                    & _FormMainBoundX.ToString & " , " _
                                    & _FormMainBoundY.ToString & " , " _
                                    & _FormMainBoundW.ToString & " , " _
                                    & _FormMainBoundH.ToString & " ] "
    End Sub

    ''' <summary>
    ''' Records only the position. The saved width and height are left to the resize handlers.
    ''' </summary>
    Private Sub Me_LocationChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If Not _Inzed Then Exit Sub
            _CheckRect = Bounds
            _FormMainBoundX = Bounds.X
            _FormMainBoundY = Bounds.Y
            Call _Show_MainPos()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
#End Region

    Protected Overrides Sub WndProc(ByRef m As Message)
        Dim _MciCmd As String
        Dim _MciRet As Integer
        Try
            ' MM_MCINOTIFY / MCI_NOTIFY_SUCCESSFUL
            If m.Msg = &H3B9 AndAlso m.WParam.ToInt32 = 1 Then
                _MciCmd = "stop Notice"
                _MciRet = mciSendString(_MciCmd, "", 0, 0)
                _MciCmd = "close Notice"
                _MciRet = mciSendString(_MciCmd, "", 0, 0)
                _SetVol(_CurVolR, _CurVolL)
                If _NoticeReady AndAlso _RqVoice Then Call _TalkTime(_TalkTimeData, False)
                _NoticeReady = False
                If _RqReset Then Call _Resume_Play()
                ' Wakes a thread waiting on _LockNotice for the sound to end. If the lock is busy,
                ' no pulse is sent.
                If Monitor.TryEnter(_LockNotice) Then
                    Monitor.Pulse(_LockNotice)
                    Monitor.Exit(_LockNotice)
                End If
                _InNotice = False
            Else
                ' WM_NCHITTEST
                If m.Msg = &H84 AndAlso m.Result.ToInt32 = 1 Then
                    MyBase.WndProc(m)
                    m.Result = New IntPtr(2)
                    Exit Sub
                End If
                ' WM_NCLBUTTONDBLCLK
                If m.Msg = &HA3 Then
                    m.Result = IntPtr.Zero
                    Exit Sub
                End If
            End If
            MyBase.WndProc(m)
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>電源復帰時にタイマーをリセットする</summary>
    Private Sub _SysResume(ByVal sender As Object, ByVal e As PowerModeChangedEventArgs)
        ' Only resumes with a live waitable timer are handled. A resume that comes before the last
        ' scheduled _ResumeTime sets _ForceResume.
        Select Case e.Mode
            Case PowerModes.Resume
                If _HTimer <> IntPtr.Zero Then
                    If Now < _ResumeTime Then _ForceResume = True
                    ' The timer is re-armed one second ahead. ToFileTimeUtc gives a positive
                    ' value, which SetWaitableTimer treats as an absolute UTC time, and the last
                    ' argument asks it to wake the system.
                    _ResumeTime = Now.AddSeconds(1.0)
                    Dim _DueTime As Long = _ResumeTime.ToFileTimeUtc
                    Dim _ResultSet As Boolean = SetWaitableTimer(_HTimer, _DueTime, 0, IntPtr.Zero, IntPtr.Zero, True)
                End If
        End Select
    End Sub

#Region "DragDrop"

    Private Sub Me_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragEnter
        Try
            ' URL formats are tested before FileDrop, so a drag that carries both is taken as a
            ' URL.
            If e.Data.GetDataPresent("UniformResourceLocator") OrElse e.Data.GetDataPresent("UniformResourceLocatorW") Then
                ' URL がドラッグされている場合、ドラッグイベントを受け付ける
                e.Effect = DragDropEffects.Copy
                _DropURL = True
            ElseIf e.Data.GetDataPresent(DataFormats.FileDrop) Then
                ' ファイルがドラッグされている場合、ドラッグイベントを受け付ける
                e.Effect = DragDropEffects.Copy
                _DropURL = False
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub Me_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragDrop
        Dim _DroppedFiles() As String                             ' ドロップされたファイル一覧
        Try
            ' コピーの場合のみ時刻とドロップ項目を設定する
            If e.Effect = DragDropEffects.Copy Then

                If _RqOffset Then
                    ' The drop item's time is the current minute with seconds 0, shifted by the
                    ' offset when one is set: 14:07 gives 140700.
                    _FormDropItem._UD_Time.IntTime = Now.AddMinutes(_RqOffsetTime).Hour * 10000 + Now.AddMinutes(_RqOffsetTime).Minute * 100
                Else
                    _FormDropItem._UD_Time.IntTime = Now.Hour * 10000 + Now.Minute * 100
                End If

                If _DropURL Then
                    _FormDropItem._TB_DropItem.Text = e.Data.GetData(DataFormats.Text).ToString
                    _DropURL = False
                Else
                    ' ドラッグされてきたデータはファイルのフルパスが入っている。このファイルを表示する
                    _DroppedFiles = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())
                    ' Only the first dropped file is used.
                    _FormDropItem._TB_DropItem.Text = _DroppedFiles(0)
                End If
            End If
            ' The drop form opens even when the effect was not Copy, with its fields left
            ' unchanged.
            _FormDropItem.Show()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#End Region

    Public Sub _FormMainClose()
        Try
            Close()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' _NI is hidden, the volume found at start is restored and the hook is released before
            ' the settings are written.
            _NI.Visible = False
            _SetVol(_OrgVolR, _OrgVolL)
            _MyHook.Dispose()
            Call _Write_Ini()
            ' For a reboot request, the waitable timer is set to now, then cancelled and closed,
            ' and a new instance of this executable is started before the current one exits.
            If _RqReboot Then
                If _HTimer <> IntPtr.Zero Then
                    Dim _DueTime As Long = Now.ToFileTimeUtc
                    Call SetWaitableTimer(_HTimer, _DueTime, 0, IntPtr.Zero, IntPtr.Zero, True)
                    Call CancelWaitableTimer(_HTimer)
                    Call CloseHandle(_HTimer)
                    _HTimer = IntPtr.Zero
                End If
                _RqReboot = False
                Dim _PSI As New Process
                Dim _SW As String = Application.ExecutablePath
                _PSI.StartInfo.FileName = _SW
                _PSI.Start()
            End If
            ' Wakes a thread waiting on _LockSleep1, so it is not left blocked while the program
            ' closes.
            If _InSleepWaiting Then
                If Monitor.TryEnter(_LockSleep1) Then
                    Monitor.Pulse(_LockSleep1)
                    Monitor.Exit(_LockSleep1)
                End If
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#Region "Timer"

#Region "TimerMethod"

    Private Sub _Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles _Timer.Elapsed
        Try
            ' Callbacks that arrive before the queue and the lock exist are ignored.
            If _QTimer Is Nothing OrElse _LockTimer Is Nothing Then Exit Sub
            If _RqOffset Then
                _CurBaseTime = Now.AddMinutes(_RqOffsetTime).Ticks
            Else
                _CurBaseTime = Now.Ticks
            End If
            ' The tick difference divided by 10000 gives whole milliseconds, floored: 1,234,567
            ' ticks give 123 ms.
            _Bit = Int((_CurBaseTime - _PrvBaseTime) / 10000)
            _PrvBaseTime = _CurBaseTime
            If _TBaseRun Then
                _TBaseCount = _TBaseCount + _Bit
                ' Base fires on every step past 100 ms, but it queues only when the HHmmss value
                ' has changed, so "Base" runs once per clock second.
                If _TBaseCount > 100 Then
                    _TBaseCount = _TBaseCount - 100
                    If _RqOffset Then
                        _CurIntTime = CInt(Now.AddMinutes(_RqOffsetTime).ToString("HHmmss"))
                    Else
                        _CurIntTime = CInt(Now.ToString("HHmmss"))
                    End If
                    ' The queue is capped at 8 entries. A job that finds it full keeps its counter
                    ' and fires on a later callback.
                    If _CurIntTime <> _PrvIntTime AndAlso _QTimer.Count < 8 Then
                        _PrvIntTime = _CurIntTime
                        _QTimer.Enqueue("Base")
                    End If
                End If
            Else
                _TBaseCount = 0
            End If
            If _TTransRun Then
                _TTransCount = _TTransCount + _Bit
                ' Subtracting the interval keeps the remainder, so the average cadence holds. With
                ' 120 ms steps the counter reaches 2040 after 17 steps, fires, and keeps 40.
                If _TTransCount > 2000 AndAlso _QTimer.Count < 8 Then
                    _TTransCount = _TTransCount - 2000
                    _QTimer.Enqueue("Trans")
                End If
            Else
                _TTransCount = 0
            End If
            If _TAlarmRun Then
                _TAlarmCount = _TAlarmCount + _Bit
                If _TAlarmCount > _TAlarmInt AndAlso _QTimer.Count < 8 Then
                    _TAlarmCount = _TAlarmCount - _TAlarmInt
                    _QTimer.Enqueue("Alarm")
                End If
            Else
                _TAlarmCount = 0
            End If
            If _TNoticeRun Then
                _TNoticeCount = _TNoticeCount + _Bit
                If _TNoticeCount > _TNoticeInt AndAlso _QTimer.Count < 8 Then
                    _TNoticeCount = _TNoticeCount - _TNoticeInt
                    _QTimer.Enqueue("Notice")
                End If
            Else
                _TNoticeCount = 0
            End If
            If _TDelayRun Then
                _TDelayCount = _TDelayCount + _Bit
                If _TDelayCount > _TDelayInt AndAlso _QTimer.Count < 8 Then
                    _TDelayCount = _TDelayCount - _TDelayInt
                    _QTimer.Enqueue("Delay")
                End If
            Else
                _TDelayCount = 0
            End If
            If _THookRun Then
                _THookCount = _THookCount + _Bit
                If _THookCount > _THookInt AndAlso _QTimer.Count < 8 Then
                    _THookCount = _THookCount - _THookInt
                    _QTimer.Enqueue("Hook")
                End If
            Else
                _THookCount = 0
            End If
            If _TScdOvrRun Then
                _TScdOvrCount = _TScdOvrCount + _Bit
                If _TScdOvrCount > _TScdOvrInt AndAlso _QTimer.Count < 8 Then
                    _TScdOvrCount = _TScdOvrCount - _TScdOvrInt
                    _QTimer.Enqueue("ScdOvr")
                End If
            Else
                _TScdOvrCount = 0
            End If
            If _TIncVolRun Then
                _TIncVolCount = _TIncVolCount + _Bit
                If _TIncVolCount > _TIncVolInt AndAlso _QTimer.Count < 8 Then
                    _TIncVolCount = _TIncVolCount - _TIncVolInt
                    _QTimer.Enqueue("IncVol")
                End If
            Else
                _TIncVolCount = 0
            End If
            ' Wakes _BGW_Timer_DoWork, which drains the queue.
            SyncLock _LockTimer
                Monitor.PulseAll(_LockTimer)
            End SyncLock
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs 2 s after the cursor reaches the spot area. It either switches the spot off
    ''' (_RqDisSpot) or fades the window to 0.2 opacity. It is one-shot because it clears its own
    ''' run flag.
    ''' </summary>
    Private Sub _Time_Trans_Work()
        Try
            If Not _Inzed Then Exit Sub
            _TTransRun = False
            _EnableTranslate = False
            _AlwCal = True
            If _RqDisSpot Then
                _RqSpot = False
            Else
                Opacity = 0.2
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs once the alarm limit has passed. It stops the volume ramp and the alarm, and in tray
    ''' mode it hides the window again.
    ''' </summary>
    Private Sub _Time_Alarm_Work()
        Try
            _TAlarmRun = False
            _TIncVolRun = False
            If _InAlarm Then
                _Stop_Alarm()
                If _RqTray AndAlso Visible Then
                    Visible = False
                    _IsMainVisible = False
                End If
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub _Time_Notice_Work()
        Try
            _TNoticeRun = False
            _Notice_Work()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' After the follow delay, the window moves only if the cursor is still on the display that was
    ''' chosen when the delay started. _DispPos stays -1 when no display contains the point.
    ''' </summary>
    Private Sub _Time_Delay_Work()
        Dim _DispPos As Integer = -1
        Try
            _TDelayRun = False
            For _Ci As Integer = 0 To _DispNum - 1
                If _DispRectList(_Ci).Contains(_SpotPoint.X, _SpotPoint.Y) Then
                    _DispPos = _Ci
                    Exit For
                End If
            Next
            If _DispPos = _CurDispPos Then
                Call _Move_FormMain()
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Once a second: if the cursor moved since the last check but the hook never reported the new
    ''' point in _SpotPoint, the hook is set up again.
    ''' </summary>
    Private Sub _Time_Hook_Work()
        Dim _CurPoint As Point
        Try
            _CurPoint = Cursor.Position
            If _PrvChkPoint <> _CurPoint AndAlso _SpotPoint <> _CurPoint Then
                _SpotPoint = _CurPoint
                Call _NewHook()
            End If
            _PrvChkPoint = _CurPoint
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub _Time_ScdOvr_Work()
        Dim _ReMin As Integer
        Dim _WkTxt As String
        Try
            ' CInt rounds to the nearest value, with halves going to the even number. With a
            ' target of 10:30 and a time of 10:27:40, 2.33 minutes gives 2. The countdown goes on
            ' until the value drops below -0.5.
            _ReMin = CInt((_IntTime2Dt(_OverBase).Subtract(Now)).TotalMinutes)
            If _ReMin >= 0 Then
                _WkTxt = _OverMsg.Replace(vbCrLf, ",") & "、の時間まであと" & _ReMin.ToString & "分です"
                ' The text is re-measured only when the minute count changes; the scroll strip is
                ' redrawn on every 100 ms tick.
                If _WkTxt <> _PrvOvrTxt Then
                    _PrvOvrTxt = _WkTxt
                    Call _Mesure_Over(_WkTxt)
                End If
                Call _Make_OverBMP()
                Call _Dsp()
            Else
                _OverMsg = ""
                _PrvOvrTxt = ""
                _TScdOvrRun = False
                _OverBase = 0
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub _Time_IncVol_Work()
        Try
            Dim _Wk As Integer
            _IncVolCnt = _IncVolCnt + 1
            ' Ten steps of 30 s go from vol1 to vol2. With vol1 20 and vol2 80, step 3 gives
            ' 20+CInt(6*3)=38 and step 10 gives 80, after which the ramp stops.
            _Wk = _RqAlarmVol1 + CInt((_RqAlarmVol2 - _RqAlarmVol1) / 10 * _IncVolCnt)
            _WMP_Alarm.settings.volume = _Wk
            If _IncVolCnt = 10 Then
                _TIncVolRun = False
                _IncVolCnt = 0
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The per-second job: redraw, and once a minute the chime, the fixed tasks and today's
    ''' schedule actions that fall due; a new day reloads the day's data.
    ''' </summary>
    Private Sub _Time_Base_Work()
        Try
            ' The offset time is used for all checks below, so chimes, tasks and schedules follow
            ' the shifted clock.
            Dim _Now As Date = If(_RqOffset, Now.AddMinutes(_RqOffsetTime), Now)
            Call _Dsp()
            ' On a new day the holidays and chimes are rebuilt, every task's done flag is cleared
            ' and the day's schedule is read.
            If _ReadDt.Date <> _Now.Date Then
                ' 日付が変わった
                If _ReadDt <> Date.MinValue Then
                    _SelDate = _Now.Date
                    Call _Read_Holid()
                    Call _Make_Tick()
                    For _I As Integer = 0 To _TaskSetList.Count - 1
                        ' Each task is read into a local, changed and stored back at the same
                        ' index, which is what updates the list entry when _TaskSet is a value
                        ' type.
                        Dim _Task As _TaskSet = _TaskSetList(_I)
                        _Task._Done = False
                        _TaskSetList(_I) = _Task
                    Next
                    Call _DB._Read_Scd(_Now.Date)
                End If
                _ReadDt = _Now
            End If
            ' MP3: 曲の終わりで次の曲、制限時間で停止
            If _InMP3Play AndAlso _RqPlayLimit AndAlso _LimitTimeAll <> Date.MinValue AndAlso _Now >= _LimitTimeAll Then
                _LimitTimeAll = Date.MinValue
                Call _Stop_Play()
            ElseIf _RqFeed OrElse (_InMP3Play AndAlso Not _InPause AndAlso _LimitTimeOne <> Date.MinValue AndAlso _Now > _LimitTimeOne) Then
                _RqFeed = False
                Call _Feed_Play()
            End If
            _IntTime4 = CInt(_Now.ToString("HHmm")) * 100
            ' Everything below runs once per minute.
            If _IntTime4 = _PrvInt4 Then Exit Sub
            _PrvInt4 = _IntTime4

            ' 時報
            If _TicsList.ContainsKey(_IntTime4) AndAlso Not _TicsList(_IntTime4) Then
                _TicsList(_IntTime4) = True
                If _RqNoticeBell AndAlso (Not _RqNotice0 OrElse _Now.Minute = 0) Then
                    Call _Notice_Time(False, False, _Now)
                ElseIf _RqVoice Then
                    Call _TalkTime(_Now, False)
                End If
            End If

            ' 固定タスク
            For _I As Integer = 0 To _TaskSetList.Count - 1
                Dim _Task As _TaskSet = _TaskSetList(_I)
                ' Tasks are matched on HHmm: a _ST of 91530 and a time of 91500 both give 915
                ' after \100. Only enabled tasks that are not yet done and that _DtChkTask accepts
                ' for today run.
                If _Task._Enable AndAlso Not _Task._Done AndAlso _Task._ST \ 100 = _IntTime4 \ 100 AndAlso _DtChkTask(_Now.Date, _Task) Then
                    _Task._Done = True
                    _TaskSetList(_I) = _Task
                    Call _Run_Act(_Task._Act, _Task._ActData, _Task._ActData, _Task._Name)
                End If
            Next

            ' 今日の予定
            For _I As Integer = 0 To _ScdSetList.Count - 1
                Dim _Scd As _ScdSet = _ScdSetList(_I)
                ' Schedules need an exact match, so only a _ST with 00 seconds can fire.
                If Not _Scd._Done AndAlso _Scd._ST = _IntTime4 Then
                    _Scd._Done = True
                    _ScdSetList(_I) = _Scd
                    ' With _RqScdOver on, action 6 starts the scrolling countdown to its notice
                    ' time instead of running an action.
                    If _Scd._Act = 6 Then
                        If _RqScdOver Then
                            _OverMsg = _Scd._ActDataDisp
                            _OverBase = _Scd._NoticeTime
                            _TScdOvrRun = True
                        End If
                    Else
                        Call _Run_Act(_Scd._Act, _Scd._ActDataTalk, _Scd._ActDataDisp, "")
                    End If
                End If
            Next

            ' 明日の予定・他の予定表からの変更・天気
            If _IntTime4 = (_ScdReadTime \ 100) * 100 AndAlso _ScdReadTime <> 0 Then Call _DB._Read_Scd(_Now.Date.AddDays(1))
            Call _DB._Chk_Dirty()
            ' A dirty mark from another schedule source reloads today, but only if reloading is
            ' allowed.
            If _IsDirty AndAlso _RqReloadScd Then
                _IsDirty = False
                Call _DB._Read_Scd(_Now.Date)
            End If
            ' The weather is fetched at minute 0 of each hour.
            If _RqWeather AndAlso _Now.Minute = 0 Then Call _Get_Weather()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>Runs action 1-9 of a task or schedule (_BeginAction numbering).</summary>
    Private Sub _Run_Act(ByVal _Act As Integer, ByVal _Talk As String, ByVal _Disp As String, ByVal _Name As String)
        ' Actions 3 and 6 both call _Info with "S". Actions 4 and 5 map to shutdown modes 1 and 2,
        ' shown for confirmation first when _RqConf is on. Actions 7 and 8 use modes 3 and 4;
        ' action 8 first turns its text into _ResumeTime.
        Select Case _Act
            Case 1 : Call _Feed_Play()
            Case 2 : Call _Exc_Pgm(_Disp)
            Case 3 : Call _Info(_Talk, _Disp, "S")
            Case 4, 5
                _ShutDownMode = _Act - 3
                If _RqConf Then
                    _FormShutDown._MeShow()
                Else
                    Call _ShutDown_Reboot(_ShutDownMode)
                End If
            Case 6 : Call _Info(_Talk, _Disp, "S")
            Case 7 : Call _ShutDown_Reboot(3)
            Case 8
                _ResumeTime = _ChgTime(_Disp)
                Call _ShutDown_Reboot(4)
            ' The alarm starts at vol1 and arms the alarm-limit timer. The volume ramp runs only
            ' when the two volumes differ.
            Case 9
                _WMP_Alarm.settings.volume = _RqAlarmVol1
                Call _Play_Alarm()
                _TAlarmRun = True
                _TIncVolRun = _RqAlarmVol2 <> _RqAlarmVol1
        End Select
    End Sub
#End Region

#Region "Timer BackGroundWorker"

    ''' <summary>BackgroundWorker – 非同期処理を実行する</summary>
    Private Sub _BGW_Timer_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles _BGW_Timer.DoWork
        ' Waits until _Timer_Elapsed pulses _LockTimer, then reports each queued name.
        ' ReportProgress raises ProgressChanged on the thread that owns the worker, so the jobs
        ' touch the form from the UI thread.
        Dim _StopThread As Boolean
        Dim _Task As String
        Dim _WkObj As Object
        Try
            _StopThread = False
            Do
                ' Cancellation is checked only after each wake-up, so a stop request takes effect
                ' on the next timer pulse.
                If _BGW_Timer.CancellationPending Then
                    _StopThread = True
                    e.Cancel = True
                    Exit Sub
                End If
                _WkObj = _LockTimer
                SyncLock _WkObj
                    Monitor.Wait(_LockTimer)
                End SyncLock
                Do While _QTimer.Count > 0
                    _Task = _QTimer.Dequeue()
                    _BGW_Timer.ReportProgress(1, _Task)
                Loop
            Loop Until _StopThread
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>BackgroundWorker – 進捗情報を報告する</summary>
    Private Sub _BGW_Timer_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles _BGW_Timer.ProgressChanged
        Dim _Task As String
        Try
            ' Unknown names match no Case and are ignored.
            _Task = CStr(e.UserState)
            Select Case _Task
                Case "Base" : Call _Time_Base_Work()
                Case "Trans" : Call _Time_Trans_Work()
                Case "Alarm" : Call _Time_Alarm_Work()
                Case "Notice" : Call _Time_Notice_Work()
                Case "Delay" : Call _Time_Delay_Work()
                Case "Hook" : Call _Time_Hook_Work()
                Case "ScdOvr" : Call _Time_ScdOvr_Work()
                Case "IncVol" : Call _Time_IncVol_Work()
            End Select
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#End Region

#End Region

#Region "Context Menu Strip "

    Private Sub _CMS_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles _CMS.Opening
        Try
            ' The tray item is shown when the window is visible, and restore is shown when it is
            ' not. The stop item and its separator appear only while music plays.
            _MI_ToTray.Visible = Visible
            _MI_Restore.Visible = Not Visible
            _MI_StopMP3.Visible = _InMP3Play
            _Sep01.Visible = _InMP3Play
            ' The schedule, reload and calendar items need schedule mode and a configured folder.
            If _RqScd AndAlso _ScdDir <> "" Then
                _MI_Schedul.Visible = True
                _MI_Reload.Visible = True
                _MI_Cal.Visible = True
                _Sep04.Visible = True
            Else
                _MI_Schedul.Visible = False
                _MI_Reload.Visible = False
                _MI_Cal.Visible = False
                _Sep04.Visible = False
            End If

            _MI_PosHold.Checked = _RqPosHold
            _MI_SizeHold.Checked = _RqSizeHold
            _MI_Analog.Checked = _RqAnalog
            _MI_Digital.Checked = _RqDigital
            ' The menu text shows the current fixed-timer length in minutes.
            _MI_3MTimer.Text = _FixTime & "分タイマー (Shift+F11)"
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#Region "MENU"

#Region "      CLOCK"

    Private Sub _MI_Restart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _MI_Restart.Click
        Try
            ' The new instance is started before this one closes. _NI is hidden first.
            Dim _PSI As New Process
            _NI.Visible = False
            _PSI.StartInfo.FileName = Application.ExecutablePath
            _PSI.Start()
            _FormMain.Close()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub _MI_End_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _MI_End.Click
        Try
            _NI.Visible = False
            _FormMain.Close()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub _MI_Setting_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _MI_Setting.Click
        Try
            ' The options form is filled from the current settings before it opens at its saved
            ' location.
            _FormOpt._SetValue()
            _FormOpt.Location = New Point(_OptLocX, _OptLocY)
            _FormOpt.Show()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub _MI_HookReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _MI_HookReset.Click
        Try
            Call _NewHook()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "      SHEDULE"

    Private Sub _MI_Schedule_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _MI_Schedul.Click
        Dim _PSI As Process
        Try
            _PSI = New Process
            ' The launcher exits quietly unless schedule mode is on and both the folder and the
            ' executable in it exist.
            If Not _RqScd OrElse _ScdDir = "" Then Exit Sub
            If Not Directory.Exists(_ScdDir) Then Exit Sub
            If Not File.Exists(_ScdDir & "\OzScheduler.exe") Then Exit Sub

            _PSI.StartInfo.FileName = _ScdDir & "\OzScheduler.exe"
            _PSI.StartInfo.Arguments = ""
            _PSI.Start()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub _MI_Reload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _MI_Reload.Click
        Try
            ' Reloads the interval, holiday, task and schedule data for today and clears the
            ' special-day texts.
            _SelDate = Today
            _SplDTxtD = ""
            _SplDTxtV = ""

            Call _Read_Intv()
            Call _Read_Holid()
            Call _Read_Task()
            Call _DB._Read_Scd(_SelDate)

        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub _MI_Cal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _MI_Cal.Click
        Try
            ' The calendar keeps its distance from the clock and its size; FormCal records their changes
            _FormCal.Bounds = New Rectangle(_CheckRect.X + _CalDistX, _CheckRect.Y + _CalDistY, _CalW, _CalH)
            _CalRect = _FormCal.Bounds
            _FormCal.Show()
            Call _SetTopMost(7)
            _DB._Read_Month()
            _FormCal.Show()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "      TOOL"

    Private Sub _MI_SW_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _MI_SW.Click
        Try
            _FormStopW.Show()
            Call _SetTopMost(6)
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub _MI_TmpSW_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _MI_TmpTimer.Click
        Try
            _FormTempTim.Show()
            Call _SetTopMost(4)
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the temporary timer and fills its first row. _FixTime minutes go into the minutes
    ''' place of an HHmmss integer: 3 gives 300, that is 00:03:00.
    ''' </summary>
    Private Sub _MI_3MTimer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _MI_3MTimer.Click
        Try
            _FormTempTim.Show()
            Call _SetTopMost(4)

            _FormTempTim._UD_Target_01.Value = 0
            _FormTempTim._UD_Elapse_01.IntTime = _FixTime * 100
            _FormTempTim._CbBx_Act_01.SelectedIndex = 0
            _FormTempTim._TB_Data_01.Text = ""
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "      OPENING ENDING STOP"

    Private Sub _MI_StopMP3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _MI_StopMP3.Click
        Try
            If _InMP3Play Then
                Call _Stop_Play()
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "      SPOT & SIZE HOLD TOGGLE"

    Private Sub _MI_PosHold_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _MI_PosHold.Click
        Try
            Call _PosHoldSub()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub _MI_SizeHold_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _MI_SizeHold.Click
        Try
            Call _SizeHoldSub()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' At least one hold always stays on: turning off position hold while size hold is off forces
    ''' size hold on.
    ''' </summary>
    Private Sub _PosHoldSub()
        Try
            _RqPosHold = Not _RqPosHold
            If Not _RqPosHold AndAlso Not _RqSizeHold Then _RqSizeHold = True
            ' The spot can run only with both holds on, and it then takes back its saved setting
            ' _SpotBack. Both holds give no border; size hold alone gives a fixed frame.
            If _RqPosHold AndAlso _RqSizeHold Then
                _RqSpot = _SpotBack
                FormBorderStyle = Windows.Forms.FormBorderStyle.None
                SizeGripStyle = Windows.Forms.SizeGripStyle.Hide
            Else
                _RqSpot = False
            End If
            If Not _RqPosHold AndAlso _RqSizeHold Then
                FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
                SizeGripStyle = Windows.Forms.SizeGripStyle.Hide
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Turning size hold off gives a sizable tool-window frame with a grip. If both holds are then
    ''' off, position hold is forced on. The spot follows the same both-holds rule as _PosHoldSub.
    ''' </summary>
    Private Sub _SizeHoldSub()
        Try
            _RqSizeHold = Not _RqSizeHold
            If Not _RqSizeHold Then
                FormBorderStyle = Windows.Forms.FormBorderStyle.SizableToolWindow
                SizeGripStyle = Windows.Forms.SizeGripStyle.Show
            Else
                SizeGripStyle = Windows.Forms.SizeGripStyle.Hide
                If _RqPosHold Then
                    FormBorderStyle = Windows.Forms.FormBorderStyle.None
                Else
                    FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
                End If
            End If
            If Not _RqPosHold AndAlso Not _RqSizeHold Then _RqPosHold = True
            If _RqPosHold AndAlso _RqSizeHold Then
                _RqSpot = _SpotBack
            Else
                _RqSpot = False
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "      DISPLAY ANALOG DIGITAL TOGGLE"

    Private Sub _MI_Analog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _MI_Analog.Click
        Try
            ' _A_D_Chk on the options form is called so it can match the new flags, then the clock
            ' is redrawn.
            _RqAnalog = Not _RqAnalog
            Call _FormOpt._A_D_Chk()
            Call _Dsp()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub _MI_Digital_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _MI_Digital.Click
        Try
            _RqDigital = Not _RqDigital
            Call _FormOpt._A_D_Chk()
            Call _Dsp()
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "      TRAY"

    Private Sub _MI_Restore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _MI_Restore.Click
        Try
            ' Both the form's Visible and the shared _IsMainVisible are checked and set, so the
            ' two stay in step.
            If Not Visible OrElse Not _IsMainVisible Then
                Visible = True
                _IsMainVisible = True
                Call _SetTopMost(1)
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub _MI_ToTray_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _MI_ToTray.Click
        Try
            If Visible OrElse _IsMainVisible Then
                Visible = False
                _IsMainVisible = False
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#End Region

#End Region

#End Region

#Region "MyHook"

    Private Sub _MyHook_LButtonDown(ByVal sender As Object, ByVal e As OzKMHook.MyHookEventArgs) Handles _MyHook.LButtonDown
        Try
            If _RqSpot Then _NI.Icon = _NI_IconL
            ' While a marquee, an alarm or music is running, the press is swallowed so that the
            ' matching LButtonUp can end it through _End_Running.
            If (_InMarquee AndAlso _FormMsgFull.Visible) OrElse _InAlarm OrElse _InMP3Play Then
                e.Handled = True
                Exit Sub
            End If
            _PrvPoint = e.Point
            ' Subフォーム表示中は移動させない
            ' クリックポイントが、フォームメインの範囲内ならば、移動フラグ（_ReadyMove）をONにする
            ' ただし右クリックメニュー表示中は除く
            If _FormMain.Visible AndAlso Not _FormCal.Visible AndAlso Not _FormOpt.Visible AndAlso Not _FormDropItem.Visible _
                            AndAlso Not _FormMemo.Visible AndAlso Not _FormMsgDialog.Visible AndAlso Not _FormMsgFull.Visible _
                            AndAlso Not _FormPic.Visible AndAlso Not _FormScd.Visible AndAlso Not _FormShutDown.Visible _
                            AndAlso Not _FormStopW.Visible AndAlso Not _FormTempTim.Visible _
                            AndAlso Not _CMS.Visible AndAlso e.ProcessPath.ToLower.EndsWith("lorrivan.exe") _
                            AndAlso _CheckRect.Contains(_SpotPoint.X, _SpotPoint.Y) Then
                If Not _RqPosHold Then
                    _ReadyMove = True
                Else
                    ' With both holds on and a schedule folder set, a press over the clock is
                    ' swallowed, except while the spot is active and _AlwCal is False.
                    If _RqScd AndAlso _RqSizeHold AndAlso Not (_RqSpot AndAlso Not _AlwCal) _
                        AndAlso _ScdDir <> "" Then
                        e.Handled = True
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub _MyHook_RButtonDown(ByVal sender As Object, ByVal e As OzKMHook.MyHookEventArgs) Handles _MyHook.RButtonDown
        Try
            If _RqSpot Then _NI.Icon = _NI_IconR
            _PrvPoint = e.Point
            ' A right press always cancels any drag.
            _ReadyMove = False : _InMove = False
            ' Subフォーム表示中は右クリックメニューを表示させない
            If _FormMain.Visible AndAlso Not _SubFormVisible AndAlso Not _CMS.Visible AndAlso _CheckRect.Contains(_PrvPoint.X, _PrvPoint.Y) Then
                e.Handled = True : Exit Sub
            Else
                If Not e.ProcessPath.ToLower.EndsWith("lorrivan.exe") Then
                    If _CMS.Visible Then _CMS.Hide()
                End If
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub _MyHook_RButtonUp(ByVal sender As Object, ByVal e As OzKMHook.MyHookEventArgs) Handles _MyHook.RButtonUp
        Try
            If _RqSpot Then _NI.Icon = _NI_Icon
            _PrvPoint = e.Point
            ' The menu opens at the cursor on release over the clock. A release anywhere else
            ' closes an open menu.
            If _FormMain.Visible AndAlso Not _SubFormVisible AndAlso Not _CMS.Visible AndAlso _CheckRect.Contains(_PrvPoint.X, _PrvPoint.Y) Then
                e.Handled = True
                _CMS.Show(_PrvPoint)
            Else
                If _CMS.Visible Then _CMS.Hide()
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub _MyHook_MouseMove(ByVal sender As Object, ByVal e As OzKMHook.MyHookEventArgs) Handles _MyHook.MouseMove
        Dim _DeltaX, _DeltaY As Integer
        Dim _Rect As Rectangle
        Try
            ' The previous point is saved before every move, so _SpotPoint always holds the latest
            ' point the hook reported. _Time_Hook_Work relies on this.
            _PrvSpotPoint = _SpotPoint : _SpotPoint = e.Point
            If Not Visible OrElse Not _IsMainVisible Then Exit Sub
            If Not (_RqAnalog OrElse _RqDigital) OrElse _SpotPoint = _PrvSpotPoint Then Exit Sub
            _DeltaX = _PrvSpotPoint.X - _SpotPoint.X : _DeltaY = _PrvSpotPoint.Y - _SpotPoint.Y
            ' The halo is the clock rectangle grown by half the spot size on each side:
            ' 100,100,200x100 with a spot size of 40 gives 80,80,240x140.
            _Rect = New Rectangle(_CheckRect.X - CInt(_SpotSize / 2), _CheckRect.Y - CInt(_SpotSize / 2), _CheckRect.Width + _SpotSize, _CheckRect.Height + _SpotSize)
            ' スポット除外: 時計の中央 (幅と高さの半分) ではスポットを止める
            _CnterRect = If(_RqOvrCnt, Rectangle.Inflate(_CheckRect, -_CheckRect.Width \ 4, -_CheckRect.Height \ 4), Rectangle.Empty)
            If _CheckRect.Contains(_SpotPoint.X, _SpotPoint.Y) Then          '      フォームメイン内にマウスがある時
                ' Start Move
                If _ReadyMove AndAlso Not _InMove Then
                    _InMove = True
                    _AlwCal = False
                    ' Doing Move
                ElseIf _InMove Then
                    Call _FormMainMove(_DeltaX, _DeltaY)
                ElseIf _RqSpot Then
                    ' Over the clock's edge band, the spot arms the 2 s fade. Entering the centre
                    ' area switches the spot off and leaves the window opaque.
                    If Not _CnterRect.Contains(_SpotPoint.X, _SpotPoint.Y) AndAlso _RqSizeHold AndAlso _RqPosHold Then
                        If Not _EnableTranslate Then Opacity = 1.0
                        _EnableTranslate = True
                        _TTransRun = True
                        _AlwCal = False
                        Call _Dsp()
                        Exit Sub
                    Else
                        Opacity = 1.0
                        _RqSpot = False
                        _TTransRun = False
                        _EnableTranslate = False
                        _AlwCal = True
                        Exit Sub
                    End If
                Else
                    _RqSpot = _SpotBack
                    _AlwCal = True
                End If
            Else                                ' フォームメイン外にマウスがある時
                _AlwCal = False
                ' In the halo outside the clock, the fade is armed as well.
                If _RqSpot AndAlso _Rect.Contains(_SpotPoint.X, _SpotPoint.Y) AndAlso _RqSizeHold AndAlso _RqPosHold Then
                    If Not _EnableTranslate Then Opacity = 1.0
                    _EnableTranslate = True
                    _TTransRun = True
                    Call _Dsp()
                    Exit Sub
                Else
                    ' With follow-cursor on, the display under the cursor is found. When it
                    ' changes, the window moves at once, or after the follow delay through the
                    ' Delay job.
                    If _IsMultiDisp AndAlso _RqFollowCursor Then
                        For _Ci As Integer = 0 To _DispNum - 1
                            If _DispRectList(_Ci).Contains(_SpotPoint) Then
                                _CurDispPos = _Ci
                                Exit For
                            End If
                        Next
                        If _CurDispPos <> _PrvDispPos Then
                            _PrvDispPos = _CurDispPos
                            If _FollowDelayTime = 0 Then
                                Call _Move_FormMain()
                            Else
                                _TDelayRun = False
                                _TDelayRun = True
                            End If
                        End If
                    End If
                End If
            End If
            ' Every path that does not exit above ends here: the fade is cancelled, the spot
            ' setting is restored and the window is made opaque.
            _TTransRun = False
            _EnableTranslate = False
            _RqSpot = _SpotBack
            Opacity = 1.0
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub _MyHook_LButtonUp(ByVal sender As Object, ByVal e As OzKMHook.MyHookEventArgs)
        Try
            If _RqSpot Then _NI.Icon = _NI_Icon
            ' A release that ends a running alarm, music or marquee does nothing else.
            If _End_Running() Then Exit Sub
            ' ドラッグ終了
            If _InMove Then
                _CheckRect = Bounds
                _FormMainBoundX = Bounds.X : _FormMainBoundY = Bounds.Y
                _FormMainBaseX = Bounds.X : _FormMainBaseY = Bounds.Y
            End If
            _ReadyMove = False
            _InMove = False
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>Ends a running alarm, MP3 or marquee; True when one was running.</summary>
    Private Function _End_Running() As Boolean
        ' Checked in order: alarm, then music, then marquee. The marquee is asked to stop through
        ' _MsgAbt and is not stopped directly.
        If _InAlarm Then
            _Stop_Alarm()
        ElseIf _InMP3Play Then
            _Stop_Play()
        ElseIf _InMarquee Then
            _MsgAbt = True
        Else
            Return False
        End If
        Return True
    End Function

    ''' <summary>Shift+F2-F12 run the menu items their texts name; any key ends an alarm, MP3 or marquee.</summary>
    Private Sub _MyHook_KeyUp(ByVal sender As Object, ByVal e As OzKMHook.MyHookEventArgs)
        Try
            If _End_Running() Then Exit Sub
            ' Shift must be the only modifier: Ctrl+Shift fails this comparison.
            If (e.KeyData And Keys.Modifiers) <> Keys.Shift Then Exit Sub
            Select Case e.KeyData And Keys.KeyCode
                Case Keys.F2 : _MI_Setting.PerformClick()
                Case Keys.F3 : _MI_PosHold.PerformClick()
                Case Keys.F4 : _MI_SizeHold.PerformClick()
                Case Keys.F5 : If Visible Then _MI_ToTray.PerformClick() Else _MI_Restore.PerformClick()
                Case Keys.F7 : _MI_Cal.PerformClick()
                Case Keys.F8 : _MI_Reload.PerformClick()
                Case Keys.F9 : _MI_Schedul.PerformClick()
                Case Keys.F10 : _MI_SW.PerformClick()
                Case Keys.F11 : _MI_3MTimer.PerformClick()
                Case Keys.F12 : _MI_TmpTimer.PerformClick()
                ' Keys that match nothing are left unhandled, so other programs still receive
                ' them.
                Case Else : Exit Sub
            End Select
            e.Handled = True
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub
    Private Sub _MyHook_KeyDown(ByVal sender As Object, ByVal e As OzKMHook.MyHookEventArgs) Handles _MyHook.KeyDown
        Try
            ' While something is running, key presses are swallowed so they reach no other
            ' program, and the key release then ends the activity.
            If _InAlarm OrElse _InMP3Play OrElse _InMarquee Then
                e.Handled = True
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Public Sub _NewHook()
        Try
            ' The three check flags are cleared and then set again in this order. Callers use this
            ' to start the hook afresh, and the window's translucency is reset at the same time.
            _MyHook.CheckProcess = False
            _MyHook.CheckMouse = False
            _MyHook.CheckKey = False
            _MyHook.CheckProcess = True
            _MyHook.CheckMouse = True
            _MyHook.CheckKey = True
            _MyHook.ButtonEvent = True
            _MyHook.MoveEvent = True
            Opacity = 1.0
            _TTransRun = False
            _EnableTranslate = False
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "NotifiyIcon"

    Private Sub _NI_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _NI.MouseDown
        Try
            ' A left press on the notify icon speaks the current, offset-adjusted time with the
            ' force flag, and brings the clock to the top if it is visible.
            If e.Button = MouseButtons.Left Then
                _NIClk = True
                If _RqOffset Then
                    Call _TalkTime(Now.AddMinutes(_RqOffsetTime), True)
                Else
                    Call _TalkTime(Now, True)
                End If
                If _FormMain.Visible Then Call _SetTopMost(1)
            End If
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "OverMessage"

    Private Sub _Mesure_Over(ByVal _WkTxt As String)
        Dim _MesSize As SizeF
        Dim _DrwRect As Rectangle
        Try
            ' The text is measured on a large scratch bitmap with a 5000 px wrap width, then
            ' padded by 20 px before _GetStrBMP renders it with a shadow.
            _WkTxt = Trim(_WkTxt)
            Using _WkBMP As New Bitmap(5000, 3000)
                Using _WkG As Graphics = Graphics.FromImage(_WkBMP), _SF As New StringFormat
                    _WkG.Clear(Color.White)
                    _MesSize = _WkG.MeasureString(_WkTxt, _FontWeather, 5000, _SF)
                End Using
            End Using
            _DrwRect = New Rectangle(0, 0, CInt(_MesSize.Width + 20), CInt(_MesSize.Height + 20))
            Using _BrushRed As New SolidBrush(Color.Red), _BMP_Over_Base As Bitmap = _GetStrBMP(_WkTxt, _FontWeather, _Pen_Shadow6, _BrushRed, _DrwRect)
                Using _G_Over_Base As Graphics = Graphics.FromImage(_BMP_Over_Base)
                    ' The rendered bitmap is cropped to the area _Mesure_String_Sub returns. An
                    ' empty area keeps the previous strip unchanged.
                    _OverRect = _Mesure_String_Sub(_BMP_Over_Base)
                    If _OverRect.Width = 0 OrElse _OverRect.Height = 0 Then Exit Sub
                    If _BMP_Over IsNot Nothing Then _BMP_Over.Dispose()
                    ' The strip gets 20 px of blank space on the right, so repeats of the text
                    ' stay apart while they scroll.
                    _BMP_Over = New Bitmap(_OverRect.Width + 20, _OverRect.Height)
                    Using _G_Over As Graphics = Graphics.FromImage(_BMP_Over)
                        _G_Over.DrawImage(_BMP_Over_Base, _OverRect.X * -1, _OverRect.Y * -1)
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Private Sub _Make_OverBMP()
        Dim _SrcWidth As Integer
        Dim _DestPosX As Integer
        Dim _SrcPosX As Integer
        Dim _DestPosY As Integer
        Dim _WkWidth As Integer
        Dim _WkHeight As Integer
        Dim _WkRectD As RectangleF
        Dim _WkRectS As RectangleF
        Try
            If _BMP_Over Is Nothing Then Exit Sub
            _SrcWidth = _BMP_Over.Width
            ' The offset moves 2 px per tick and wraps: at a width of 300, 298 becomes 0.
            _OverDrwStart = (_OverDrwStart + 2) Mod _SrcWidth
            _DestPosX = 0
            _SrcPosX = _OverDrwStart
            _DestPosY = CInt((_BMP_Merge_Over.Height - _BMP_Over.Height) / 2)
            _WkHeight = _BMP_Over.Height
            Using _G As Graphics = Graphics.FromImage(_BMP_Merge_Over)
                _G.Clear(Color.Transparent)
                ' The first pass draws from the offset to the end of the strip. Later passes draw
                ' whole strips from 0 until the target width is passed, so the text appears to
                ' loop without a gap. The strip is centred vertically.
                Do
                    _WkWidth = _SrcWidth - _SrcPosX
                    _WkRectD = New RectangleF(_DestPosX, _DestPosY, _WkWidth, _WkHeight)
                    _WkRectS = New RectangleF(_SrcPosX, 0, _WkWidth, _WkHeight)
                    _G.DrawImage(_BMP_Over, _WkRectD, _WkRectS, GraphicsUnit.Pixel)
                    If _SrcPosX <> 0 Then _SrcPosX = 0
                    _DestPosX = _DestPosX + _WkWidth
                Loop Until _DestPosX > _BMP_Merge_Over.Width
            End Using
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "VoiceBackGroundWorker"

    ''' <summary>BackgroundWorker – 非同期処理を実行する</summary>
    Private Sub _BGW_Voice_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles _BGW_Voice.DoWork
        Dim _StopThread As Boolean
        Dim _VoiceTxt As String
        Try
            ' If a voice was speaking when the worker starts, a waiter on _LockSound is woken so
            ' it is not left blocked.
            If _InTalk AndAlso Monitor.TryEnter(_LockSound) Then
                Monitor.Pulse(_LockSound)
                Monitor.Exit(_LockSound)
            End If
            _BGW_Ready = True
            Do
                If _BGW_Voice.CancellationPending Then
                    _StopThread = True
                    e.Cancel = True
                    Exit Sub
                End If
                ' Waits until another thread pulses _QVoice, then passes the pulse on before
                ' draining the queue.
                If Monitor.TryEnter(_QVoice) Then
                    If Monitor.Wait(_QVoice) Then
                        Monitor.Pulse(_QVoice)
                        Monitor.Exit(_QVoice)
                    End If
                End If
                Do While _QVoice.Count > 0
                    _VoiceTxt = _QVoice.Dequeue
                    ' A text equal to the last one spoken is skipped unless it starts with
                    ' "%Force%".
                    If _VoiceTxt.StartsWith("%Force%") OrElse _VoiceTxt <> _PrvTalkTxt Then
                        _PrvTalkTxt = _VoiceTxt
                        Call _VoiceWork(_VoiceTxt)
                    End If
                    _VoiceTxt = ""
                Loop
            Loop Until _StopThread
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "ShutDown BelkupGWorker"

    Private Sub _BGW_Down_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles _BGW_Down.DoWork
        Dim _StopThread As Boolean
        Dim _Count As Integer
        Try
            Do
                If _BGW_Down.CancellationPending Then
                    _StopThread = True
                    e.Cancel = True
                    Exit Sub
                End If
                ' Waits for a pulse on _LockDown. Each wake-up takes at most one queued shutdown
                ' mode.
                If Monitor.TryEnter(_LockDown) Then
                    Monitor.Wait(_LockDown)
                    Monitor.Pulse(_LockDown)
                    Monitor.Exit(_LockDown)
                End If
                If _QDown.Count > 0 Then
                    _Count = _QDown.Dequeue
                    Call _ShutDown_Reboot(_Count)
                End If
            Loop Until _StopThread
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "LogOut BelkupGWorker"

    Private Sub _BGW_Log_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles _BGW_Log.DoWork
        Dim _StopThread As Boolean
        Dim _Msg As String = ""
        Try
            Do
                If _BGW_Log.CancellationPending Then
                    _StopThread = True
                    e.Cancel = True
                    Exit Sub
                End If
                ' Waits for a pulse on _LockLog. Each wake-up writes at most one queued message
                ' through __DebugLog.
                If Monitor.TryEnter(_LockLog) Then
                    Monitor.Wait(_LockLog)
                    Monitor.Pulse(_LockLog)
                    Monitor.Exit(_LockLog)
                End If
                If _QLog.Count > 0 Then
                    _Msg = _QLog.Dequeue
                    Call __DebugLog(_Msg)
                End If
            Loop Until _StopThread
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "OverLay"

    Public Sub _MeTop()
        Try
            ' HWND_TOPMOST, SWP_NOSIZE Or SWP_NOMOVE Or SWP_NOACTIVATE Or SWP_SHOWWINDOW Or SWP_NOSENDCHANGING
            SetWindowPos(Handle, pos.HWND_TOPMOST, 0, 0, 0, 0, &H453)
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Lets other code place the window by its top-left corner.
    ''' </summary>
    Public Sub _MeLoc(ByVal _X As Integer, ByVal _Y As Integer)
        Try
            Location = New Point(_X, _Y)
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Public Sub _MeTT(ByVal _Msg As String)
        Try
            ' An empty tooltip falls back to the version string set in Load.
            If _Msg = "" Then
                _Msg = _VerStr
            End If
            _NI.Text = _Msg
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
    End Sub

    Public Function _GetHandle() As Integer
        Try
            ' The window handle is turned into an Integer. If the call throws, the error is logged
            ' and 0 is returned.
            Return CInt(Handle)
        Catch ex As Exception
            Call _LogOut(ex)
        End Try
        Return 0
    End Function

#End Region

End Class
