' Shows a scrolling message banner in a borderless overlay window that spans every display, and
' hides it again on request or when a timer runs out. _FormMsgFull_Disp picks the font, colours
' and speed from a "%s"/"%t" prefix on _MarqueeTxt and, through _MeShow, sizes the window.
' _Mesure_Marquee then renders the text once into the cropped strip _BMP_Txt. On each _Tim_Marquee
' tick, _Make_BMP tiles that strip, shifted left, into the shared screen-sized _BMP_Merge, and
' Me_Paint copies it to the window. The two System.Timers timers hide the form after a per-message
' limit or a configured number of seconds.
Imports System.Timers
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D

Public Class FormMsgFull

#Region "Win32API"
    Private Declare Function SendInput Lib "user32.dll" Alias "SendInput" (ByVal nInputs As Integer, ByRef pInput As INPUT, ByVal cbsize As Integer) As Integer
    <StructLayout(LayoutKind.Sequential, Size:=28)> _
    Private Structure INPUT
        Public _type As Integer
        Public _ki As MOUSEINPUT
    End Structure
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
   Private Structure MOUSEINPUT
        Public dx As Integer
        Public dy As Integer
        Public mouseData As Integer
        Public dwFlags As Integer
        Public time As Integer
        Public dwExtraInfo As IntPtr
    End Structure
    <StructLayoutAttribute(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
   Private Structure MOEVENTS
        Public mx As Integer
        Public my As Integer
        Public mFrg As Integer
    End Structure
    ''' <summary>
    ''' Of these constants, WndProc uses WM_MOUSEACTIVATE and MA_NOACTIVATE.
    ''' </summary>
    Private Const MOUSEEVENTF_MOVE As Integer = &H1 ' マウスを移動する 
    Private Const MOUSEEVENTF_ABSOLUTE As Integer = &H8000 ' 絶対座標指定 
    Private Const MOUSEEVENTF_LEFTDOWN As Integer = &H2 ' 左ボタンを押す 
    Private Const MOUSEEVENTF_LEFTUP As Integer = &H4 ' 左ボタンを離す 
    Private Const MOUSEEVENTF_RIGHTDOWN As Integer = &H8 ' 右ボタンを押す 
    Private Const MOUSEEVENTF_RIGHTUP As Integer = &H10 ' 右ボタンを離す 
    Private Const MOUSEEVENTF_MIDDLEDOWN As Integer = &H20 ' 中央ボタンを押す 
    Private Const MOUSEEVENTF_MIDDLEUP As Integer = &H40 ' 中央ボタンを離す 
    Private Const MOUSEEVENTF_WHEEL As Integer = &H800 ' ホイールを回転する 
    Private Const WHEEL_DELTA As Integer = 120
    Private Const WM_MOUSEACTIVATE As Integer = &H21
    Private Const WM_LBUTTONDOWN As Integer = &H201
    Private Const WM_LBUTTONUP As Integer = &H202
    Private Const WM_RBUTTONDOWN As Integer = &H204
    Private Const WM_RBUTTONUP As Integer = &H205
    Private Const MA_NOACTIVATE As Integer = 3
    Private Const MA_NOACTIVATEANDEAT As Integer = 4
    Private Const SRCCOPY As Integer = &HCC0020
#End Region

#Region "公開変数"
    ''' <summary>
    ''' The fields from _Font_Marquee down to _RqGradMsg are copied from the schedule or timer
    ''' settings in _FormMsgFull_Disp and then read when the text strip is built.
    ''' </summary>
    Private _Font_Marquee As Font
    Private _Col_Marquee1 As Color
    Private _Col_Marquee2 As Color
    ''' <summary>
    ''' Set to False by _FormMsgFull_Disp, so the next Paint recomputes the screen bounds and
    ''' rebuilds _BMP_Merge once before setting it True.
    ''' </summary>
    Private _First As Boolean
    Private _FromScd As Boolean
    Private _RqGradMsg As Boolean
    ''' <summary>
    ''' Cropped image of the rendered text plus 100 blank pixels on the right, which form the gap
    ''' between repeats. It stays Nothing when nothing was inked, and _Make_BMP then draws nothing.
    ''' </summary>
    Private _BMP_Txt As Bitmap
    ''' <summary>
    ''' Scroll offset into _BMP_Txt in pixels. It is reset to 0 per message and grows by _Feed on
    ''' every marquee tick.
    ''' </summary>
    Private _DrwStart As Integer
    Private _Feed As Integer
    ''' <summary>
    ''' Window bounds covering all displays. They are filled in by Paint or by _FormMsgFull_Disp,
    ''' and a width of 10 or less is treated as not yet computed.
    ''' </summary>
    Private _ScrnX, _ScrnY As Integer
    Private _ScrnW, _ScrnH As Integer
    ''' <summary>
    ''' Display limit in seconds taken from the message by _ChkLim. The loops that declare a local
    ''' _Lim leave this field untouched.
    ''' </summary>
    Private _Lim As Integer
    Private _MrqRect As Rectangle
#End Region

#Region "コンストラクタ"
    Public Sub New()

        ' この呼び出しは、Windowsフォーム デザイナーで必要です。
        MyBase.New()
        ' InitializeComponent() 呼び出しは、Windowsフォーム デザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
#End Region

#Region "フォーム&コントロール イベント"

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '=================================================================
            '初期設定
            '=================================================================
            Dim _Hdl As IntPtr
            ' The three styles make the form paint only in OnPaint into a back buffer, so
            ' redrawing the full-screen bitmap each tick does not flicker.
            Me.SetStyle(ControlStyles.DoubleBuffer, True)
            Me.SetStyle(ControlStyles.UserPaint, True)
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True) '漏れなく書き込む
            '待機
            Do
                ' Reading Handle forces the window handle to be created, so the loop normally ends
                ' on its first pass and raises the shared _FmMqRdy flag.
                _Hdl = Me.Handle()
                If (_Hdl <> IntPtr.Zero) Then
                    _FmMqRdy = True
                    Exit Do
                End If
                Application.DoEvents()
            Loop
            '=================================================================

            '=================================================================
            'デフォルトサイズ設定
            '=================================================================
            Me.SuspendLayout()
            ' Parks the form as a 1x1 window at the origin until a message is shown.
            ' _FormMsgFull_Hide returns it to the same state.
            Me.Bounds = New Rectangle(0, 0, 1, 1)
            '親フォーム
            Me.Owner = _FormMain
            Me.ResumeLayout()
            '=================================================================
            'タイマー用設定
            _Tim_Disp_Scd.Stop()
            _Tim_Disp_Timer.Stop()
            ' Settings are in seconds and the timers use milliseconds, so 5 becomes 5000. A zero
            ' or negative setting leaves the interval as it was, because a System.Timers.Timer
            ' rejects a zero interval.
            If (_RqDispTime_Scd > 0) Then
                _Tim_Disp_Scd.Interval = _RqDispTime_Scd * 1000
            End If
            If (_RqDispTime_Timer > 0) Then
                _Tim_Disp_Timer.Interval = _RqDispTime_Timer * 1000
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '表示状態変更時
    Private Sub Me_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        Try
            If (Me.Visible = True) Then
                '可視になったときの処理
                '表示中のサブフォームの数をカウント
                _SubFormCnt += 1
                ' _SubFormCnt is shared with other sub-forms. It goes up on every show and down on
                ' every hide, so shows and hides must stay paired.
                _SubFormVisible = True
            Else
                '不可視になったときの処理
                '表示中のサブフォームの数をカウント
                _SubFormCnt -= 1
                ' The shared visibility flag is cleared only when the main form is also hidden and
                ' this was the last visible sub-form.
                If (_FormMain.Visible = False) AndAlso (_SubFormCnt = 0) Then
                    _SubFormVisible = False
                End If
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    'msg
    Private Sub Me_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            '合成された背景を描画
            If (_BMP_Merge IsNot Nothing) Then
                ' _BMP_Merge already holds the whole frame built by _Make_BMP, so painting is a
                ' single copy at the window origin.
                e.Graphics.DrawImage(_BMP_Merge, 0, 0)
            End If
            '初回のスクリーン座標を把握するために一度_BMP_Mergeを作成。
            If (_First = False) Then
                _First = True
                If (_IsMultiDisp) Then
                    'マルチディスプレイ
                    Dim _X As Integer = 0
                    Dim _Xl As Integer = 0
                    _ScrnX = 0
                    _ScrnY = 0
                    _ScrnW = 0
                    _ScrnH = 0
                    Dim _Cnt As Integer
                    Dim _Lim As Integer = _DispRectList.Count - 1
                    ' The left edge starts at 0 and only moves for displays to the left of the
                    ' primary, and the right edge is the largest X+Width. With displays at X=-1920
                    ' and X=0, both 1920 wide, this gives _ScrnX=-1920 and _ScrnW=3840. Top and
                    ' height come from the first display only.
                    For _Cnt = 0 To _Lim
                        '一番左スクリーン
                        If (_DispRectList(_Cnt).X < _X) Then
                            _X = _DispRectList(_Cnt).X
                        End If
                        '横幅最大
                        If (_DispRectList(_Cnt).X + _DispRectList(_Cnt).Width) > _Xl Then
                            _Xl = _DispRectList(_Cnt).X + _DispRectList(_Cnt).Width
                        End If
                    Next
                    _ScrnX = _X
                    _ScrnY = _DispRectList(0).Y
                    _ScrnW = _Xl - _X
                    _ScrnH = _DispRectList(0).Height
                Else
                    _ScrnX = 0
                    _ScrnY = 0
                    _ScrnW = Screen.PrimaryScreen.Bounds.Width
                    _ScrnH = Screen.PrimaryScreen.Bounds.Height
                End If
                If (_BMP_Merge IsNot Nothing) Then _BMP_Merge.Dispose()
                ' The frame bitmap is rebuilt at the full span, and the window is stretched over
                ' it so that frame pixels map one to one to screen pixels.
                _BMP_Merge = New Bitmap(_ScrnW, _ScrnH)
                Me.SuspendLayout()
                Me.Bounds = New Rectangle(_ScrnX, _ScrnY, _ScrnW, _ScrnH)
                Me.ResumeLayout()
            End If


        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            'マウス操作を下のウィンドウへ透過させる
            cp.ExStyle = cp.ExStyle Or &H20
            Return cp
        End Get
    End Property

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        'クリックによるアクティブ化を無効にする
        If m.Msg = WM_MOUSEACTIVATE Then
            ' Answering MA_NOACTIVATE and skipping the base handler keeps the overlay from taking
            ' focus from the window the user is working in.
            m.Result = CType(MA_NOACTIVATE, IntPtr)
            Return
        End If
        MyBase.WndProc(m)
    End Sub

    'マーキー前処理
    Private Sub _Tim_Marquee_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Tim_Marquee.Tick
        Try
            Dim _Curs As Point = System.Windows.Forms.Cursor.Position
            ' When the cursor has moved away from the recorded spot and the two spot points agree,
            ' the new position is stored in both and the main form re-runs _NewHook.
            If (_PrvSpotPoint = _SpotPoint) AndAlso (_SpotPoint <> _Curs) Then
                _SpotPoint = _Curs
                _PrvSpotPoint = _SpotPoint
                _FormMain._NewHook()
            End If

            ' _MsgAbt is a shared abort request. It is consumed here, reset to False, and the form
            ' is hidden before any further frame is drawn.
            If (_MsgAbt = True) Then
                _Tim_Marquee.Stop()
                _MsgAbt = False
                _FormMsgFull_Hide()
                Exit Sub
            End If
            '転送
            _Make_BMP()
            Me.Invalidate()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    'タイマー(スケジューラ)終了時
    Private Sub _Tim_Disp_Scd_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles _Tim_Disp_Scd.Elapsed
        Try
            ' Runs when the schedule-side display time ends. It stops the one-shot timer and hides
            ' the form.
            _Tim_Disp_Scd.Stop()
            _InMarquee = False
            If (Me.Visible = True) Then
                Me.Hide()
            End If
            ' Restores the configured interval, since _MeShow may have replaced it with the
            ' message's own _Lim.
            If (_RqDispTime_Scd > 0) Then
                _Tim_Disp_Scd.Interval = _RqDispTime_Scd * 1000
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    'タイマー(タイマー)終了時
    Private Sub _Tim_Disp_Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles _Tim_Disp_Timer.Elapsed
        Try
            ' Same as the schedule handler, but for the timer-side display time and its own
            ' interval setting.
            _Tim_Disp_Timer.Stop()
            _InMarquee = False
            If (Me.Visible = True) Then
                Me.Hide()
            End If
            If (_RqDispTime_Timer > 0) Then
                _Tim_Disp_Timer.Interval = _RqDispTime_Timer * 1000
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "関数群"

    'フォーム呼出
    Public Sub _FormMsgFull_Disp()
        Try
            '秒数
            _Lim = _ChkLim(_MarqueeTxt)
            Dim _g As Graphics
            ' The prefix test ignores case. "%s" selects the schedule speed, font, gradient flag
            ' and colours, and "%t" or no prefix selects the timer ones. Only a recognised prefix
            ' is removed from the text.
            If (_MarqueeTxt.ToLower.StartsWith("%s")) Then
                _FromScd = True
                _MarqueeTxt = _MarqueeTxt.Substring(2)
                _Feed = _RqMsg_Scd_Full_Speed
                _Font_Marquee = _FontMsg_Scd
                _RqGradMsg = _RqGradMsgScd
                _Col_Marquee1 = _Col_Message_Scd1
                _Col_Marquee2 = _Col_Message_Scd2
            ElseIf (_MarqueeTxt.ToLower.StartsWith("%t")) Then
                _FromScd = False
                _MarqueeTxt = _MarqueeTxt.Substring(2)
                _Feed = _RqMsg_Timer_Full_Speed
                _Font_Marquee = _FontMsg_Timer
                _RqGradMsg = _RqGradMsgTimer
                _Col_Marquee1 = _Col_Message_Timer1
                _Col_Marquee2 = _Col_Message_Timer2
            Else
                _FromScd = False
                _Feed = _RqMsg_Timer_Full_Speed
                _Font_Marquee = _FontMsg_Timer
                _RqGradMsg = _RqGradMsgTimer
                _Col_Marquee1 = _Col_Message_Timer1
                _Col_Marquee2 = _Col_Message_Timer2
            End If
            ' Each new message restarts scrolling from the left edge of the text strip.
            _DrwStart = 0
            _InMarquee = True
            _First = False
            'まだ一度も_NewHook()が行われていない場合画面情報がなく、[_BMP_Merge]が無いと実行時エラーが発生してしまう。
            If (_ScrnW <= 10) Then
                If (_IsMultiDisp) Then
                    'マルチディスプレイ
                    Dim _X As Integer = 0
                    Dim _Xl As Integer = 0
                    _ScrnX = 0
                    _ScrnY = 0
                    _ScrnW = 0
                    _ScrnH = 0
                    Dim _Cnt As Integer
                    Dim _Lim As Integer = _DispRectList.Count - 1
                    For _Cnt = 0 To _Lim
                        '一番左スクリーン
                        If (_DispRectList(_Cnt).X < _X) Then
                            _X = _DispRectList(_Cnt).X
                        End If
                        '横幅最大
                        If (_DispRectList(_Cnt).X + _DispRectList(_Cnt).Width) > _Xl Then
                            _Xl = _DispRectList(_Cnt).X + _DispRectList(_Cnt).Width
                        End If
                    Next
                    _ScrnX = _X
                    _ScrnY = _DispRectList(0).Y
                    _ScrnW = _Xl - _X
                    _ScrnH = _DispRectList(0).Height
                Else
                    _ScrnX = 0
                    _ScrnY = 0
                    _ScrnW = Screen.PrimaryScreen.Bounds.Width
                    _ScrnH = Screen.PrimaryScreen.Bounds.Height
                End If

                _BMP_Merge = New Bitmap(_ScrnW, _ScrnH)
                _g = Graphics.FromImage(_BMP_Merge)
                Using _g
                    _g.FillRectangle(Brushes.White, 0, 0, _ScrnW, _ScrnH)
                End Using
            End If
            ' The call may come from a non-UI thread, so the window work in _MeShow is marshalled
            ' to the form's thread.
            If (Me.InvokeRequired = True) Then
                Me.Invoke(New _Delegate(AddressOf _MeShow))
            Else
                _MeShow()
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Sizes the window to the screen span, renders the text strip, shows the form and starts
    ''' scrolling, then arms the auto-hide timer.
    ''' </summary>
    Private Sub _MeShow()
        Try
            '描画範囲設定
            Me.SuspendLayout()
            Me.Bounds = New Rectangle(_ScrnX, _ScrnY, _ScrnW, _ScrnH)
            Me.ResumeLayout()
            'タイミングを図る
            _Mesure_Marquee()
            If (Me.InvokeRequired = True) Then
                Me.Invoke(New _Delegate(AddressOf Me.Show))
            Else
                Me.Show()
            End If
            _Tim_Marquee.Start()
            '終了時刻セット
            If (_FormTempTim.Visible = False) Then
                If (_Lim > 0) Then
                    _Tim_Disp_Scd.Interval = _Lim * 1000
                    _Tim_Disp_Scd.Start()
                ElseIf (_RqDispTime_Scd > 0) Then
                    _Tim_Disp_Scd.Start()
                End If
            Else
                If (_Lim > 0) Then
                    _Tim_Disp_Timer.Interval = _Lim * 1000
                    _Tim_Disp_Timer.Start()
                ElseIf (_RqDispTime_Timer > 0) Then
                    _Tim_Disp_Timer.Start()
                End If
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    'タイミングを図る
    Private Sub _Mesure_Marquee()
        Try
            Dim _Size As SizeF
            Dim _Rect As Rectangle
            Dim _Plain As String '全角文字に置き換え、改行処理は置き換える
            Dim _Brush As LinearGradientBrush
            _Plain = _MarqueeTxt
            '全角スペース化、改行処理
            _Plain = _Plain.Replace(" ", "　").Replace("%NL%", vbCrLf).Replace(vbCrLf & vbCrLf, vbCrLf)
            ' The first non-empty entry that _Get_Kana returns replaces the text. If both are
            ' empty, the text is kept.
            _GK = _Get_Kana(_Plain)
            If (_GK(0) <> "") Then
                _Plain = _GK(0)
            ElseIf (_GK(1) <> "") Then
                _Plain = _GK(1)
            End If
            ' The original ending is re-appended after the _Get_Kana substitution. The two Replace
            ' calls then remove the doubling this causes when the ending was already present.
            If (_MarqueeTxt.EndsWith("、の時間です。")) Then
                _Plain = _Plain & "、の時間です。"
            ElseIf (_MarqueeTxt.EndsWith("です。")) Then
                _Plain = _Plain & "です。"
            End If
            '通常時刻前置詞の2重吹き出し防止
            _Plain = _Plain.Replace("、の時間です。、の時間です。", "、の時間です。")
            '現在時刻前置詞の2重吹き出し防止
            _Plain = _Plain.Replace("ですです", "です")
            '置き換え文字列を記録(サブレコードほかで使用されています)
            _MarqueeTxt = _Plain
            'テキスト描画領域の大きさを取得
            Using _BMP = New Bitmap(5000, 3000)
                Using g = Graphics.FromImage(_BMP)
                    g.Clear(Color.White)
                    ' The text is measured on a large scratch bitmap with a 5000-pixel layout
                    ' width, so long lines wrap only past 5000 pixels.
                    _Size = g.MeasureString(_Plain, _Font_Marquee, 5000, New StringFormat)
                End Using
            End Using
            If (_BMP_Txt IsNot Nothing) Then _BMP_Txt.Dispose()
            _BMP_Txt = Nothing
            If (_RqGradMsg = True) Then
                '----------------------------------------------
                '描画用BMP(グラデーション)
                '----------------------------------------------
                Dim _rect2 As Rectangle = New Rectangle(0, 0, _Size.Width, _Size.Height)
                ' The horizontal gradient spans the measured text width, running from
                ' _Col_Marquee1 at the left to _Col_Marquee2 at the right.
                _Brush = New LinearGradientBrush(_rect2, _Col_Marquee1, _Col_Marquee2, LinearGradientMode.Horizontal)
                _Rect = New Rectangle(0, 0, _Size.Width + 40, _Size.Height + 40)
                Using _BMP = _GetStrBMP(_MarqueeTxt, _Font_Marquee, _Brush, _Rect)
                    _Brush.Dispose()
                    Using g = Graphics.FromImage(_BMP)
                        ' The image is cropped to the rectangle returned by _Mesure_String_Sub.
                        ' When that rectangle is empty the method exits with _BMP_Txt still
                        ' Nothing.
                        _MrqRect = _Mesure_String_Sub(_BMP)
                        If (_MrqRect.Width = 0) OrElse (_MrqRect.Height = 0) Then
                            Exit Sub
                        End If
                        _BMP_Txt = New Bitmap(_MrqRect.Width + 100, _MrqRect.Height)
                        Using g2 = Graphics.FromImage(_BMP_Txt)
                            ' Drawing at the negative offset of the rectangle moves its top-left
                            ' corner to 0,0 in the strip.
                            g2.DrawImage(_BMP, _MrqRect.X * -1, _MrqRect.Y * -1)
                        End Using
                    End Using
                End Using
            Else
                '----------------------------------------------
                '描画用BMP(単色)
                '----------------------------------------------
                _Rect = New Rectangle(0, 0, _Size.Width + 20, _Size.Height + 20)
                Dim _Pen As New Pen(_Col_Marquee1, 6)
                Dim _brush_Gn As New SolidBrush(_Col_Marquee1)
                Using _BMP = _GetStrBMP(_MarqueeTxt, _Font_Marquee, _Pen, _brush_Gn, _Rect)
                    _Pen.Dispose()
                    _brush_Gn.Dispose()
                    Using g = Graphics.FromImage(_BMP)
                        _MrqRect = _Mesure_String_Sub(_BMP)
                        If (_MrqRect.Width = 0) OrElse (_MrqRect.Height = 0) Then
                            Exit Sub
                        End If
                        _BMP_Txt = New Bitmap(_MrqRect.Width + 100, _MrqRect.Height)
                        Using g2 = Graphics.FromImage(_BMP_Txt)
                            g2.DrawImage(_BMP, _MrqRect.X * -1, _MrqRect.Y * -1)
                        End Using
                    End Using
                End Using
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    'マーキーメイン
    Private Sub _Make_BMP()
        Try
            If (Trim(_MarqueeTxt) = "") OrElse (_BMP_Txt Is Nothing) Then Exit Sub
            Dim _BWidth As Integer
            Dim _PosX As Integer
            Dim _PosY As Integer
            Dim _Width As Integer
            Dim _Height As Integer
            Dim _DrwMax As Integer
            Dim g As Graphics

            ' One full period of the tiling is the strip width, which is the text plus the
            ' 100-pixel gap.
            _DrwMax = _BMP_Txt.Width 'フォームの最大長に描画する最大の長さ
            '描画開始位置
            _DrwStart += _Feed
            _PosX = 0 '貼り付け開始位置
            _Width = _DrwStart 'テキストBMPのコピー幅
            ' Centres the strip vertically. With a 1080-high frame and a 120-high strip this gives
            ' 480. The result of "/" is a Double, so a half such as 479.5 rounds to the even 480.
            _PosY = (_BMP_Merge.Height - _BMP_Txt.Height) / 2 '貼り付け開始位置Y座標
            _Height = _BMP_Txt.Height 'テキストBMPのコピー高さ

            g = Graphics.FromImage(_BMP_Merge)
            Using g
                ' The frame is cleared before redrawing so strips from the previous offset do not
                ' remain.
                g.Clear(Color.Transparent)
                ' The first copy takes the strip from _DrwStart to its end, and later copies take
                ' the whole strip. With a 600-wide strip and _DrwStart=40, copies land at 0 (560
                ' pixels wide), 560, 1160 and so on, until the left edge passes the frame width.
                Do
                    _BWidth = _DrwMax - _Width 'テキストBMPのコピー幅
                    g.DrawImage(_BMP_Txt, New RectangleF(_PosX, _PosY, _BWidth, _Height), New RectangleF(_Width, 0, _BWidth, _Height), GraphicsUnit.Pixel)
                    If (_Width <> 0) Then
                        _Width = 0
                    End If
                    _PosX += _BWidth
                Loop While (_PosX <= _BMP_Merge.Width)
            End Using
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Can be called from outside or from the abort path in the tick. It stops all three timers
    ''' before parking the window at 1x1, so no tick or Elapsed event acts on a hidden form.
    ''' </summary>
    Public Sub _FormMsgFull_Hide()
        Try
            _Tim_Marquee.Stop()
            _Tim_Disp_Scd.Stop()
            _Tim_Disp_Timer.Stop()
            _InMarquee = False
            Me.SuspendLayout()
            Me.Bounds = New Rectangle(0, 0, 1, 1)
            Me.ResumeLayout()
            If (Me.Visible = True) Then
                Me.Hide()
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

End Class
