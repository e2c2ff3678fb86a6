' Draws a clock onto a caller-supplied Graphics using module-level state: the time in _NowMod,
' layout sizes and offsets, the _Rq* option flags, and shared pens, brushes and fonts. _DrawAnalog
' builds the dial, tick marks, hands and hub from that time. _DrawDigital runs _DD1 for the date
' line and then _DD2 for the time line. These take their text from _MakeDate and _MakeTime and
' their colors from _MakeBr or _MakeBr2. _GetStrBMP renders each string into a transparent bitmap
' sized by one of the _StrRect* rectangles, so those rectangles must be non-empty before anything
' textual appears. Every drawing routine logs exceptions through _LogOut and swallows them, so a
' failure leaves a partly drawn frame rather than an error.
Option Explicit On
Option Strict On

Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Public Module Module1

    Public Const WM_SETREDRAW As Integer = 11

    ''' <summary>
    ''' Per-item user offsets added to computed positions: index 0 is the date, 1 the first-line
    ''' weekday, 2 the time and 3 the second-line weekday. The array needs at least four entries, or
    ''' drawing stops at the index error and only logs it.
    ''' </summary>
    Public _PosMod() As Point

    ''' <summary>
    ''' Spacing unit: the left origin when no analog face is shown, the Y origin in one-line layout,
    ''' and the gap inserted between text items.
    ''' </summary>
    Public _Mod As Integer
    ''' <summary>
    ''' Used as the width and height of the hub circle drawn over the hands.
    ''' </summary>
    Public _DC As Integer
    ''' <summary>
    ''' _YMod0 is the base Y for multi-line layout, and the _ModY* values are extra vertical shifts
    ''' for the date, first-line weekday, time and second-line weekday.
    ''' </summary>
    Public _YMod0, _ModY1A, _ModY1B, _ModY2A, _ModY2B As Integer
    ''' <summary>
    ''' Radii recomputed from _ModH on every _DrawAnalog call; they are public, so other code can
    ''' read the last values used.
    ''' </summary>
    Public _R1, _R2, _R3, _R4 As Integer

    ''' <summary>
    ''' Time format flags read by _MakeTime: _Rq24HD picks a 24-hour clock, _RqNumOnly drops the
    ''' AM/PM prefix in 12-hour mode, and _RqSecond appends seconds.
    ''' </summary>
    Public _Rq24HD As Boolean
    Public _RqDot1 As Boolean
    Public _RqDot3 As Boolean
    Public _RqDot6 As Boolean
    ''' <summary>
    ''' _RqDotNon suppresses every tick mark; otherwise _RqDot1, _RqDot3 and _RqDot6 widen which of
    ''' the twelve positions get a dot.
    ''' </summary>
    Public _RqDotNon As Boolean
    ''' <summary>
    ''' Year style flags read by _MakeDate; _RqGen and _RqGenJ select a prefixed year count, and
    ''' _RqY4 and _RqY2 add a full or two-digit year.
    ''' </summary>
    Public _RqGen As Boolean
    Public _RqGenJ As Boolean
    Public _RqNumOnly As Boolean
    Public _RqSecond As Boolean
    Public _RqDotDoW As Boolean
    Public _RqY2 As Boolean
    Public _RqY4 As Boolean
    ''' <summary>
    ''' Multiplier for font sizes and tick dot sizes; at 1.5 the 12 o'clock dot becomes 12 px across
    ''' instead of 8.
    ''' </summary>
    Public _RqScale As Single

    ''' <summary>
    ''' Time shown by the hands and the digital time; the date, weekday and colors come from Today
    ''' instead, so they follow the system clock at draw time.
    ''' </summary>
    Public _NowMod As DateTime

    ''' <summary>
    ''' Each stroke is drawn first with a _Pen_Shadow* pen and then with its face pen, so the face
    ''' pen lies on top. _DrawAnalog only checks _Pen_Shadow6 and _Pen_Border for Nothing.
    ''' </summary>
    Public _Pen_Long, _Pen_Short, _Pen_Sec, _Pen_Border As Pen
    Public _Pen_Shadow6 As Pen
    Public _Pen_Shadow5 As Pen
    Public _Pen_Shadow4 As Pen
    Public _Pen_Shadow2 As Pen

    ''' <summary>
    ''' _Br_Date and _Br_Time are the default text fills, and _MakeBr/_MakeBr2 return them as-is on
    ''' plain weekdays, so callers compare by reference before disposing a returned brush.
    ''' </summary>
    Public _Br_Center, _Br_Date, _Br_Time As Brush
    Public _Br_Mark1, _Br_Mark3, _Br_Mark6, _Br_Mark12 As Brush

    ''' <summary>
    ''' Templates only: the drawing code copies their family and style, scales the size by _RqScale
    ''' and disposes the copy.
    ''' </summary>
    Public _FontDate, _FontTime As Font

    ''' <summary>
    ''' The three rectangles passed together with the time string when _RqDotDoW selects the
    ''' two-brush rendering.
    ''' </summary>
    Public _StrRect2A1, _StrRect2A2, _StrRect2A3 As Rectangle

    ''' <summary>
    ''' Draws the analog face in a _ModH-sized square whose coordinates are all shifted by +4 on
    ''' both axes. It exits without drawing when the shadow or border pen is not yet created.
    ''' </summary>
    Public Sub _DrawAnalog(ByRef _GwK As Graphics)

        Dim _Angle, _AngleM, _AngleS As Single
        Dim _DotAngle As Integer
        Dim _Rect As Rectangle
        Dim _Xa1, _Ya1 As Integer
        Dim _Xa2, _Ya2 As Integer
        Dim _Xm1, _Ym1 As Integer
        Dim _Xm2, _Ym2 As Integer
        Dim _Xs1, _Ys1 As Integer
        Dim _Xs2, _Ys2 As Integer
        Dim _Path As GraphicsPath = Nothing
        Dim _DotPos As Integer
        Dim _X, _Y As Integer

        Try
            '-------------------------
            ' パス初期化
            '-------------------------
            _Path = New GraphicsPath()

            ' Exit Sub inside Try still runs Finally, so the path created above is disposed.
            If _Pen_Shadow6 Is Nothing Then
                Exit Sub
            End If
            If _Pen_Border Is Nothing Then
                Exit Sub
            End If

            '-------------------------
            ' 時分秒の設定
            '-------------------------
            _Angle = CSng(360 * ((_NowMod.Hour Mod 12) + (_NowMod.Minute / 60)) / 12)
            ' The hour angle above adds the minute fraction, so at 3:30 it is 360×3.5/12 = 105°.
            ' The minute and second angles use whole units: at 3:30:15 they are 180° and 90°, and
            ' those hands step rather than sweep.
            _AngleM = CSng((360 * (_NowMod.Minute)) / 60)
            _AngleS = CSng((360 * (_NowMod.Second)) / 60)

            ' Angles are degrees clockwise from 12, so x = centre + r·sin and y = centre − r·cos
            ' because screen y grows downward. With _ModH 200 the centre is 100 and _R1 is 80; at
            ' 105° this gives x ≈ 100 + 77.3 = 177 and y ≈ 100 + 20.7 = 121. The minute hand is
            ' the longest at 0.9 and the second hand the shortest at 0.7.
            _R1 = CInt(_ModH / 2 * 0.8)
            _Xa1 = CInt(Int(_ModH / 2) + (_R1) * Sin((_Angle) / 180 * Math.PI))
            _Ya1 = CInt(Int(_ModH / 2) - (_R1) * Cos((_Angle) / 180 * Math.PI))
            _Xa2 = CInt(Int(_ModH / 2) + (_R1 + 1) * Sin((_Angle) / 180 * Math.PI))
            _Ya2 = CInt(Int(_ModH / 2) - (_R1 + 1) * Cos((_Angle) / 180 * Math.PI))

            _R2 = CInt(_ModH / 2 * 0.9)
            _Xm1 = CInt(Int(_ModH / 2) + _R2 * Sin(_AngleM / 180 * Math.PI))
            _Ym1 = CInt(Int(_ModH / 2) - _R2 * Cos(_AngleM / 180 * Math.PI))
            _Xm2 = CInt(Int(_ModH / 2) + (_R2 + 1) * Sin(_AngleM / 180 * Math.PI))
            _Ym2 = CInt(Int(_ModH / 2) - (_R2 + 1) * Cos(_AngleM / 180 * Math.PI))
            _R3 = CInt(_ModH / 2 * 0.7)
            _Xs1 = CInt(Int(_ModH / 2) + _R3 * Sin(_AngleS / 180 * Math.PI))
            _Ys1 = CInt(Int(_ModH / 2) - _R3 * Cos(_AngleS / 180 * Math.PI))
            _Xs2 = CInt(Int(_ModH / 2) + (_R3 + 1) * Sin(_AngleS / 180 * Math.PI))
            _Ys2 = CInt(Int(_ModH / 2) - (_R3 + 1) * Cos(_AngleS / 180 * Math.PI))

            '-------------------------
            ' 目盛位置の設定
            '-------------------------
            _R4 = CInt(_ModH / 2 * 0.84)

            '-------------------------
            ' 外枠の描画
            '-------------------------
            _Path.Reset()
            ' Outer ring of diameter _ModH at (4,4), stroked with the shadow pen and then the
            ' border pen.
            _Path.AddEllipse(New Rectangle(4, 4, _ModH, _ModH))
            _GwK.DrawPath(_Pen_Shadow6, _Path)
            _GwK.DrawPath(_Pen_Border, _Path)

            '-------------------------
            ' 目盛の描画
            '-------------------------
            If (_RqDotNon = False) Then
                ' Twelve positions at 30° steps. Position 0 is always drawn, _RqDot1 adds all the
                ' others, _RqDot3 adds 3, 6 and 9, and _RqDot6 adds 6 alone.
                For _DotPos = 0 To 11
                    If _DotPos = 0 OrElse _RqDot1 = True OrElse _
                       (_RqDot3 = True AndAlso (_DotPos = 3 OrElse _DotPos = 6 OrElse _DotPos = 9)) OrElse _
                       (_RqDot6 = True AndAlso _DotPos = 6) Then

                        _Path.Reset()

                        _DotAngle = _DotPos * 30

                        ' Dot centres sit on radius _R4 (0.84 of half the size) plus the 4 px
                        ' shift; with _ModH 200, _R4 is 84 and position 3 lands at (188, 104).
                        _X = CInt(Int(_ModH / 2) + _R4 * Sin(_DotAngle / 180 * Math.PI)) + 4
                        _Y = CInt(Int(_ModH / 2) - _R4 * Cos(_DotAngle / 180 * Math.PI)) + 4

                        ' Size and brush depend on the position, not on the flag that let it
                        ' through. The 12 o'clock dot is 8×scale across, 3/6/9 are 6×scale and the
                        ' rest 4×scale, each centred on its point, so even under _RqDot1 positions
                        ' 3 and 9 use _Br_Mark3.
                        If (_DotPos = 0) Then
                            _Path.AddEllipse(New Rectangle(_X - CInt(4.0F * _RqScale), _Y - CInt(4.0F * _RqScale), CInt(8.0F * _RqScale), CInt(8.0F * _RqScale)))
                            _GwK.DrawPath(_Pen_Shadow2, _Path)
                            _GwK.FillPath(_Br_Mark12, _Path)

                        ElseIf (_DotPos = 6) Then
                            _Path.AddEllipse(New Rectangle(_X - CInt(3.0F * _RqScale), _Y - CInt(3.0F * _RqScale), CInt(6.0F * _RqScale), CInt(6.0F * _RqScale)))
                            _GwK.DrawPath(_Pen_Shadow2, _Path)
                            _GwK.FillPath(_Br_Mark6, _Path)

                        ElseIf (_DotPos = 9 Or _DotPos = 3) Then
                            _Path.AddEllipse(New Rectangle(_X - CInt(3.0F * _RqScale), _Y - CInt(3.0F * _RqScale), CInt(6.0F * _RqScale), CInt(6.0F * _RqScale)))
                            _GwK.DrawPath(_Pen_Shadow2, _Path)
                            _GwK.FillPath(_Br_Mark3, _Path)

                        Else
                            _Path.AddEllipse(New Rectangle(_X - CInt(2.0F * _RqScale), _Y - CInt(2.0F * _RqScale), CInt(4.0F * _RqScale), CInt(4.0F * _RqScale)))
                            _GwK.DrawPath(_Pen_Shadow2, _Path)
                            _GwK.FillPath(_Br_Mark1, _Path)
                        End If


                    End If
                Next
            End If

            '-------------------------
            ' 時針の描画
            '-------------------------
            _Path.Reset()
            ' Hands are single lines from the shifted centre to the endpoint computed above, each
            ' stroked with a shadow pen first and then its face pen.
            _Path.AddLine(New Point(CInt(_ModH / 2) + 4, CInt(_ModH / 2) + 4), _
                          New Point(_Xa1 + 4, _Ya1 + 4))
            ' Drawing order is hour, minute, second and finally the hub, so the second hand lies
            ' over the others and the hub covers all their roots.
            _GwK.DrawPath(_Pen_Shadow6, _Path)
            _GwK.DrawPath(_Pen_Short, _Path)

            '-------------------------
            ' 分針の描画
            '-------------------------
            _Path.Reset()
            _Path.AddLine(New Point(CInt(_ModH / 2) + 4, CInt(_ModH / 2) + 4), _
                          New Point(_Xm1 + 4, _Ym1 + 4))
            _GwK.DrawPath(_Pen_Shadow5, _Path)
            _GwK.DrawPath(_Pen_Long, _Path)

            '-------------------------
            ' 秒針の描画
            '-------------------------
            _Path.Reset()
            _Path.AddLine(New Point(CInt(_ModH / 2) + 4, CInt(_ModH / 2) + 4), _
                          New Point(_Xs1 + 4, _Ys1 + 4))
            _GwK.DrawPath(_Pen_Shadow4, _Path)
            _GwK.DrawPath(_Pen_Sec, _Path)

            '-------------------------
            ' 中央の描画
            '-------------------------
            _Path.Reset()
            ' Hub circle centred on the dial; with _ModH 200 and _DC 10 the rectangle is (99, 99,
            ' 10, 10).
            _Rect = New Rectangle(CInt(((_ModH - _DC) / 2)) + 4, CInt(((_ModH - _DC) / 2)) + 4, _DC, _DC)
            _Path.AddEllipse(_Rect)
            _GwK.DrawPath(_Pen_Shadow4, _Path)
            _GwK.FillPath(_Br_Center, _Path)

        Catch ex As Exception
            ' Errors are logged only; whatever was drawn before the failure stays on the surface.
            _LogOut(ex)
        Finally
            If _Path IsNot Nothing Then _Path.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' デジタル表示のメインルーチン
    ''' </summary>
    Public Sub _DrawDigital(ByRef _GwK As Graphics)
        ' _DD1 and _DD2 each catch their own exceptions, so a failure on the first line does not
        ' stop the second.
        Try
            '-------------------------
            ' 第1行目の作成
            '-------------------------
            _DD1(_GwK)

            '-------------------------
            ' 第2行目の作成
            '-------------------------
            _DD2(_GwK)

        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Draws the date and, when _RqDoWD is set, a parenthesised weekday after it; nothing is drawn
    ''' in time-only mode.
    ''' </summary>
    Public Sub _DD1(ByRef _GwK As Graphics)

        Dim _Pen As Pen = Nothing
        Dim _BMP As Bitmap
        Dim _Str As String
        Dim _Font As Font = Nothing
        Dim _Br As Brush
        Dim _X, _Y As Integer
        Dim _YMod1, _XMod1 As Integer

        Try
            '-------------------------
            ' 時刻のみの場合、スキップ
            '-------------------------
            If (_RqTimeOnly = True) Then
                Exit Sub
            End If

            '-------------------------
            ' 表示変数の定義
            '-------------------------
            _Str = ""
            _BMP = Nothing

            '-------------------------
            ' デバッグ用のペンの定義
            '-------------------------
            _Pen = New Pen(Color.Orange, 2)

            ' With an analog face the text starts at _ModH×10/9, just right of the dial: for _ModH
            ' 180 that is x = 200.
            If (_RqAnalog = True) Then
                _XMod1 = CInt(_ModH / 9 * 10)
            Else
                _XMod1 = _Mod
            End If

            ' One-line layout puts the row at y = _Mod; otherwise it starts at _YMod0.
            If (_Rq1Line = True) Then
                '----- 1行表示用
                _YMod1 = _Mod
            Else

                If (_RqAnalog = False OrElse (_RqWeather = True AndAlso _WeatherValid = True)) Then
                    '----- 2行表示用
                    _YMod1 = _YMod0
                Else
                    _YMod1 = _YMod0
                End If

            End If

            '-------------------------
            ' 年月日の作成
            '-------------------------
            _Str = _MakeDate()

            '-------------------------
            ' 年月日のビットマップの作成
            '-------------------------
            _Font = New Font(_FontDate.FontFamily, CInt(_FontDate.Size * _RqScale), _FontDate.Style)
            ' The scaled font size is rounded by CInt, so 20 × 1.25 gives 25. _GetStrBMP returns
            ' Nothing when _StrRect1A is empty or the brush is missing, and the date is then
            ' skipped silently.
            _BMP = _GetStrBMP(_Str, _Font, _Pen_Shadow6, _Br_Date, _StrRect1A)
            If (_BMP Is Nothing = False) Then
                '----- 描画座標の設定
                _X = CInt(_XMod1 + _PosMod(0).X)
                ' Final position is the row origin plus the item's vertical shift plus the user
                ' offset from _PosMod(0).
                _Y = CInt(_YMod1 + _ModY1A + _PosMod(0).Y)
                '----- 年月日を描画
                _GwK.DrawImage(_BMP, _X, _Y)
                '----- デバック用罫線枠
                If (_DebugMode = True) Then
                    ' The debug frame outlines the bitmap bounds, which helps when tuning
                    ' _StrRect* and _PosMod.
                    _GwK.DrawRectangle(_Pen_Dbg, New Rectangle(_X, _Y, _BMP.Width, _BMP.Height))
                End If
                ' A fresh bitmap is made per item per call, so it is released right after drawing.
                _BMP.Dispose()
            End If

            ' The abbreviated day name follows the current culture, and its color comes from
            ' _MakeBr by weekday, holiday and special day.
            If (_RqDoWD = True) Then
                '-------------------------
                ' 曜日のビットマップの作成
                '-------------------------
                _Str = ("(" + Today.ToString("ddd") + ")")

                _Br = _MakeBr()

                _BMP = _GetStrBMP(_Str, _Font, _Pen_Shadow6, _Br, _StrRect1B)
                ' Only brushes newly created by _MakeBr are disposed; _Br_Date is shared and is
                ' needed again on the next frame.
                If _Br IsNot Nothing AndAlso _Br IsNot _Br_Date Then _Br.Dispose()
                If (_BMP Is Nothing = False) Then
                    '----- 描画座標の設定
                    _X = _XMod1 + _StrRect1A.Width + _Mod + _PosMod(1).X
                    ' X sits after the date width plus one _Mod gap: with _XMod1 200, a width of
                    ' 120, _Mod 8 and no offset, the weekday starts at 328.
                    _Y = _YMod1 + _ModY1B + _PosMod(1).Y
                    '----- 曜日を描画
                    _GwK.DrawImage(_BMP, _X, _Y)
                    '----- デバック用罫線枠
                    If (_DebugMode = True) Then
                        _GwK.DrawRectangle(_Pen_Dbg, New Rectangle(_X, _Y, _BMP.Width, _BMP.Height))
                    End If
                    _BMP.Dispose()
                End If
            End If

        Catch ex As Exception
            _LogOut(ex)
        Finally
            ' Finally releases the scaled font copy and the pen on every path, including the
            ' time-only exit.
            If _Font IsNot Nothing Then _Font.Dispose()
            If _Pen IsNot Nothing Then _Pen.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Draws the time and, when _RqDoWT is set outside time-only mode, a weekday after it on the
    ''' same row.
    ''' </summary>
    Public Sub _DD2(ByRef _GwK As Graphics)

        Dim _Str As String
        Dim _Font As Font = Nothing
        Dim _nDate, _nTime As Integer
        Dim _BMP As Bitmap
        Dim _Br As Brush
        Dim _X, _Y As Integer
        Dim _XMod, _YMod As Integer


        Try

            '-------------------------
            ' 表示変数の定義
            '-------------------------
            _Str = ""

            _nDate = CInt(Today.ToString("yyyyMMdd"))
            _nTime = _nDate Mod 10000

            If (_RqAnalog = True) Then
                _XMod = CInt(_ModH / 9 * 10)
            Else
                _XMod = _Mod
            End If

            ' The Y origin is _Mod for one line, _YMod0 + _Mod for time only, and otherwise below
            ' the date row: _YMod0 10 + height 40 + _Mod 8 = 58.
            If (_Rq1Line = True) Then
                '----- 1行表示用
                _YMod = _Mod
            Else
                If (_RqTimeOnly = True) Then
                    '----- 時刻表示のみ
                    _YMod = _YMod0 + _Mod
                Else
                    '----- 2行表示用
                    _YMod = CInt(_YMod0 + _StrRect1A.Height + _Mod)
                End If
            End If

            '-------------------------
            ' 時刻の作成
            '-------------------------
            _Str = _MakeTime()

            _Font = New Font(_FontTime.FontFamily, CInt(_FontTime.Size * _RqScale), _FontTime.Style)

            ' With _RqDotDoW the time is rendered through the overload that takes _Br_Time, the
            ' _MakeBr2 brush and the three _StrRect2A* rectangles; otherwise one brush and
            ' _StrRect2A are used.
            If (_RqDotDoW = True) Then
                _Br = _MakeBr2()
                _BMP = _GetStrBMP(_Str, _Font, _Pen_Shadow6, _Br_Time, _Br, _StrRect2A1, _StrRect2A2, _StrRect2A3)
                ' _MakeBr2 returns the shared _Br_Time on plain weekdays, so that is the reference
                ' excluded from disposal here.
                If _Br IsNot Nothing AndAlso _Br IsNot _Br_Time Then _Br.Dispose()
            Else
                _BMP = _GetStrBMP(_Str, _Font, _Pen_Shadow6, _Br_Time, _StrRect2A)
            End If

            If (_BMP Is Nothing = False) Then


                ' In one-line layout the time follows the date and first-line weekday, each width
                ' less its rectangle X, with _Mod gaps. Example: 200 + 120 + 8 + 50 + 8 = 386, or
                ' 394 once _RqDoWD adds another gap.
                If (_Rq1Line = True) Then
                    '----- 1行表示用
                    _X = _XMod - _StrRect1A.X + _StrRect1A.Width + _Mod - _StrRect1B.X + _StrRect1B.Width + _Mod - _StrRect2A.X + _PosMod(2).X
                    If (_RqDoWD = True) Then
                        _X += _Mod
                    End If
                    _Y = _YMod + _ModY2A + _PosMod(2).Y
                Else
                    '----- ２行表示用
                    _X = _XMod + _PosMod(2).X
                    _Y = _YMod + _ModY2A + _PosMod(2).Y
                End If

                '----- 時刻を描画
                _GwK.DrawImage(_BMP, _X, _Y)
                '----- デバック用罫線枠
                If (_DebugMode = True AndAlso (_RqDotDoW = False)) Then
                    ' The debug frame is skipped in _RqDotDoW mode.
                    _GwK.DrawRectangle(_Pen_Dbg, New Rectangle(_X, _Y, _BMP.Width, _BMP.Height))
                End If
                _BMP.Dispose()

            End If

            If (_RqTimeOnly = False AndAlso _RqDoWT = True) Then


                '-------------------------
                ' 曜日と祝日の作成
                '-------------------------
                _Str = ("(" + Today.ToString("ddd") + ")")

                ' The time font is released before the variable is reused, and Finally then
                ' disposes the date font that replaces it.
                _Font.Dispose()
                _Font = New Font(_FontDate.FontFamily, CInt(_FontDate.Size * _RqScale), _FontDate.Style)

                _Br = _MakeBr()

                _BMP = _GetStrBMP(_Str, _Font, _Pen_Shadow6, _Br, _StrRect2B)
                If _Br IsNot Nothing AndAlso _Br IsNot _Br_Date Then _Br.Dispose()
                If (_BMP Is Nothing = False) Then

                    '----- 描画座標の設定
                    If (_Rq1Line = True) Then
                        ' One-line X adds all three earlier widths plus three _Mod gaps: with
                        ' _XMod 200, _Mod 8 and widths 120, 50 and 100 (rectangle X values 0), the
                        ' weekday lands at 494.
                        _X = _XMod + _Mod * 3 - _StrRect1A.X + _StrRect1A.Width - _StrRect1B.X + _StrRect1B.Width - _StrRect2A.X + _StrRect2A.Width + _PosMod(3).X
                    Else
                        ' In multi-line layout the weekday follows the time width with a single
                        ' _Mod gap.
                        _X = _XMod + _StrRect2A.Width + (_Mod * 1) + _PosMod(3).X
                    End If
                    _Y = _YMod + _ModY2B + _PosMod(3).Y

                    '----- 曜日を描画
                    _GwK.DrawImage(_BMP, _X, _Y)
                    '----- デバック用罫線枠
                    If (_DebugMode = True) Then
                        _GwK.DrawRectangle(_Pen_Dbg, New Rectangle(_X, _Y, _BMP.Width, _BMP.Height))
                    End If
                    _BMP.Dispose()

                End If

            End If

        Catch ex As Exception
            _LogOut(ex)
        Finally
            If _Font IsNot Nothing Then _Font.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' 年月日の作成
    ''' </summary>
    Public Function _MakeDate() As String

        Dim _Str As String

        Try
            _Str = ""

            ' The prefixed styles write the year count as Year − 2018 in two digits, so 2024 gives
            ' "R06" and adding _RqY4 gives "R06 2024/03/05". The plain style adds a year only if
            ' _RqY4 or _RqY2 is set, so with neither the result is "03/05". _RqY2 uses Mod 100
            ' without padding, so 2005 prints "5/".
            If (_RqGen = True) Then
                '----- R0
                _Str = "R" + (Year(Today) - 2018).ToString("00")
                '----- Y4
                If (_RqY4 = True) Then
                    _Str += " " + CInt(Year(Today)).ToString + "/"
                ElseIf (_RqY2 = True) Then
                    _Str += " " + (Year(Today) Mod 100).ToString + "/"
                Else
                    _Str += "/"
                End If

            ElseIf (_RqGenJ = True) Then
                '----- 令0
                _Str = "令" + (Year(Today) - 2018).ToString("00")
                '----- Y4
                If (_RqY4 = True) Then
                    _Str += " " + CInt(Year(Today)).ToString + "/"
                ElseIf (_RqY2 = True) Then
                    _Str += " " + (Year(Today) Mod 100).ToString + "/"
                Else
                    _Str += "/"
                End If

            Else
                '----- 西暦
                If (_RqY4 = True) Then
                    _Str += CInt(Year(Today)).ToString + "/"
                ElseIf (_RqY2 = True) Then
                    _Str += (Year(Today) Mod 100).ToString + "/"
                End If

            End If

            ' In a .NET custom format "/" is the culture's date separator, so the month/day
            ' separator follows the current culture while the "/" appended after the year stays
            ' literal.
            _Str += Today.ToString("MM/dd")

            Return _Str

        Catch ex As Exception
            _LogOut(ex)
        End Try

        ' Reached only after a logged exception; the empty string still yields a blank bitmap
        ' rather than Nothing.
        Return ""

    End Function

    ''' <summary>
    ''' 時刻の作成（デジタル表示）
    ''' </summary>
    Public Function _MakeTime() As String

        Dim _Str As String

        Try
            _Str = ""
            ' 24-hour mode uses "HH"; otherwise "hh" turns 13:05:09 into "PM 01:05:09", or into
            ' "01:05:09" with _RqNumOnly, and midnight shows "AM 12:00".
            If (_Rq24HD = True) Then
                If (_RqSecond = True) Then
                    _Str = CType(_NowMod, DateTime).ToString("HH:mm:ss")
                Else
                    _Str = CType(_NowMod, DateTime).ToString("HH:mm")
                End If
            Else
                If (_RqNumOnly = True) Then
                    If (_RqSecond = True) Then
                        _Str = CType(_NowMod, DateTime).ToString("hh:mm:ss")
                    Else
                        _Str = CType(_NowMod, DateTime).ToString("hh:mm")
                    End If
                ElseIf (_NowMod.Hour < 12) Then
                    If (_RqSecond = True) Then
                        _Str = "AM " + CType(_NowMod, DateTime).ToString("hh:mm:ss")
                    Else
                        _Str = "AM " + CType(_NowMod, DateTime).ToString("hh:mm")
                    End If
                Else
                    If (_RqSecond = True) Then
                        _Str = "PM " + CType(_NowMod, DateTime).ToString("hh:mm:ss")
                    Else
                        _Str = "PM " + CType(_NowMod, DateTime).ToString("hh:mm")
                    End If
                End If
            End If

            Return _Str

        Catch ex As Exception
            _LogOut(ex)
        End Try

        Return ""

    End Function

    ''' <summary>
    ''' 年月日時刻の色の作成
    ''' </summary>
    Public Function _MakeBr() As Brush

        Dim _Date As Integer
        Dim _Time As Integer
        Dim _Br As Brush

        Try
            ' The date becomes an integer such as 20240505; Mod 10000 leaves 505 (month×100 +
            ' day). _SpecialDayList is keyed by that month-day value, and _HolidayList by the full
            ' date.
            _Date = CInt(Today.ToString("yyyyMMdd"))
            _Time = _Date Mod 10000
            _Br = Nothing

            ' The holiday-or-Sunday test runs first, so a holiday falling on Saturday gets red (or
            ' orange on a special day) rather than the Saturday colors.
            If (_HolidayList.Contains(_Date) = True OrElse Today.DayOfWeek = DayOfWeek.Sunday) Then
                '----- 今日が日曜日、または、祝日
                If _SpecialDayList.Contains(_Time) = True Then
                    _Br = New SolidBrush(Color.Orange)
                Else
                    _Br = New SolidBrush(Color.Red)
                End If

            ElseIf Today.DayOfWeek = DayOfWeek.Saturday Then
                '----- 今日が土曜日
                If _SpecialDayList.Contains(_Time) = True Then
                    _Br = New SolidBrush(Color.Green)
                Else
                    _Br = New SolidBrush(Color.DodgerBlue)
                End If

            Else
                '----- 今日が平日
                If _SpecialDayList.Contains(_Time) = True Then
                    _Br = New SolidBrush(Color.Yellow)
                Else
                    ' This is the shared module brush, so callers must not dispose it when
                    ' this function returns it.
                    _Br = _Br_Date
                End If

            End If

            Return _Br

        Catch ex As Exception
            ' After an exception this returns Nothing, which makes _GetStrBMP return Nothing, so
            ' the weekday is simply not drawn.
            _LogOut(ex)
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' 時間の色の作成
    ''' </summary>
    Public Function _MakeBr2() As Brush

        Dim _Date As Integer
        Dim _Time As Integer
        Dim _Br As Brush

        Try
            _Date = CInt(Today.ToString("yyyyMMdd"))
            _Time = _Date Mod 10000
            _Br = Nothing

            ' Blinks in two-second phases: Int(Second/2) is even for seconds 0–1 and 4–5, which
            ' give light gray, and odd for 2–3, which give the day color. It reads Now rather than
            ' _NowMod.
            If ((Int(Now.Second / 2) Mod 2) = 0) Then
                _Br = New SolidBrush(Color.LightGray)

            ElseIf (_HolidayList.Contains(_Date) = True OrElse Today.DayOfWeek = DayOfWeek.Sunday) Then
                '----- 今日が日曜日、または、祝日
                If _SpecialDayList.Contains(_Time) = True Then
                    _Br = New SolidBrush(Color.Orange)
                Else
                    _Br = New SolidBrush(Color.Red)
                End If

            ElseIf Today.DayOfWeek = DayOfWeek.Saturday Then
                '----- 今日が土曜日
                If _SpecialDayList.Contains(_Time) = True Then
                    _Br = New SolidBrush(Color.Green)
                Else
                    _Br = New SolidBrush(Color.DodgerBlue)
                End If

            Else
                '----- 今日が平日
                If _SpecialDayList.Contains(_Time) = True Then
                    _Br = New SolidBrush(Color.Yellow)
                Else
                    ' Returns the shared _Br_Time, which _DD2 recognises and does not dispose.
                    _Br = _Br_Time
                End If

            End If

            Return _Br

        Catch ex As Exception
            _LogOut(ex)
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' 文字列のビットマップの作成
    ''' </summary>
    Public Function _GetStrBMP(ByVal _Txt As String, ByVal _Font As Font, _
                               ByVal _Pen As Pen, ByVal _Br As Brush, _
                               ByVal _Rect As Rectangle) As Bitmap

        ' Renders text as an outline path, stroked with _Pen and then filled with _Br, into a
        ' transparent bitmap exactly _Rect in size. The caller owns and disposes the bitmap. It
        ' returns Nothing for a zero width or height or a missing pen or brush.
        Dim _StyleI, _Size, _W, _H, _nX, _nY As Integer
        Dim _BMP As Bitmap
        Dim _GwK As Graphics
        Dim _Path As GraphicsPath

        Try
            ' The text origin is shifted by −X, −Y so the rectangle's top-left lands at bitmap
            ' (0,0); for _Rect (3, 5, 100, 30) the text starts at (−3, −5).
            _nX = -_Rect.X
            _nY = -_Rect.Y
            _W = _Rect.Width
            _H = _Rect.Height
            If (_W = 0 OrElse _H = 0 OrElse _Pen Is Nothing OrElse _Br Is Nothing) Then
                Return Nothing
            End If
            _BMP = New Bitmap(_W, _H)

            ' AddString treats this rounded size as an em height in pixels for this Graphics, not
            ' in points.
            _Size = CInt(_Font.Size)
            _StyleI = CInt(_Font.Style)

            _Path = New GraphicsPath()
            Using _Path
                _GwK = Graphics.FromImage(_BMP)
                Using _GwK

                    ' The pen is drawn before the fill, so the fill covers the inner half of the
                    ' outline and only the outer half shows as a border.
                    _Path.AddString(_Txt, _Font.FontFamily, _StyleI, _Size, New Point(_nX, _nY), StringFormat.GenericDefault)
                    _GwK.Clear(Color.Transparent)
                    _GwK.DrawPath(_Pen, _Path)
                    _GwK.FillPath(_Br, _Path)
                End Using
            End Using

            Return _BMP

        Catch ex As Exception
            _LogOut(ex)
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Gradient variant that draws with DrawString, which sizes by the font's own units and draws
    ''' no outline. It has no zero-size check, so an empty rectangle makes the Bitmap constructor
    ''' throw; that is logged and Nothing is returned.
    ''' </summary>
    Public Function _GetStrBMP(ByVal _Txt As String, ByVal _Font As Font, _
                               ByVal _Br As Drawing2D.LinearGradientBrush, _
                               ByVal _Rect As Rectangle) As Bitmap


        Dim _BMP As Bitmap
        Dim _W, _H, _nX, _nY As Integer

        Try
            _nX = -_Rect.X
            _nY = -_Rect.Y
            _W = _Rect.Width
            _H = _Rect.Height

            _BMP = New Bitmap(_W, _H)

            Using _GwK As Graphics = Graphics.FromImage(_BMP)

                _GwK.Clear(Color.Transparent)
                _GwK.DrawString(_Txt, _Font, _Br, New Point(_nX, _nY))

            End Using

            Return _BMP

        Catch ex As Exception
            _LogOut(ex)
        End Try

        Return Nothing

    End Function

End Module
