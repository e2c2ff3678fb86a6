' Shared drawing, parsing, conversion and system helpers for the clock and timer forms. The colour
' fields are the input to _Make_Pen, which rebuilds the module's pens and brushes from them, and
' the rendering code draws with those pens and brushes. _GetStrBMP composes a three-part text
' bitmap from the single-rectangle _GetStrBMP overload, and _Mesure_String_Sub finds the painted
' area of such a bitmap. _Thr_Marquee_Msg and _Exc_Pgm act on timer events, either by passing text
' to _FormMsgFull or by starting a program or audio file. The remaining functions normalise
' loosely typed values, HH:MM text, HHMMSS integers and month boundaries, and most of them log any
' exception and return a neutral value.
Imports System.Data.Sqlite
Imports System.Runtime.InteropServices
Imports System.IO
Imports WMPLib

Partial Public Module Module1

    ''' <summary>
    ''' Abort request for a running marquee; _Thr_Marquee_Msg sets it before it replaces the text.
    ''' </summary>
    Public _MsgAbt As Boolean
    ''' <summary>
    ''' Text that _FormMsgFull shows; _Thr_Marquee_Msg writes it just before calling the display
    ''' method.
    ''' </summary>
    Public _MarqueeTxt As String
    ''' <summary>
    ''' Failure result of the date and time helpers below, so callers compare against this value
    ''' rather than catch exceptions.
    ''' </summary>
    Public _NullDate As DateTime
    Public _SelDate As DateTime

    ''' <summary>
    ''' Colour settings that _Make_Pen turns into pens and brushes, so a colour change takes effect
    ''' only after _Make_Pen runs again.
    ''' </summary>
    Public _Col_Long As Color
    Public _Col_Short As Color
    Public _Col_Sec As Color
    Public _Col_Border As Color
    Public _Col_Center As Color
    Public _Col_Date As Color
    Public _Col_Time As Color
    Public _Col_Weather As Color
    Public _Col_Shadow As Color
    Public _Col_Mark1 As Color
    Public _Col_Mark3 As Color
    Public _Col_Mark6 As Color
    Public _Col_Mark12 As Color

    ''' <summary>
    ''' Created and replaced by _Make_Pen together with the other brushes.
    ''' </summary>
    Public _Br_Weather As Brush


    Public _FormMsgFull As FormMsgFull
    Public _FormTempTim As FormTempTim

    ''' <summary>
    ''' Splits the text into everything before the last three characters, the third-from-last
    ''' character and the last two, so "12:34" gives "12", ":" and "34". The middle part is drawn
    ''' with _Br2 and the outer parts with _Br1. The caller owns and must dispose the returned
    ''' bitmap. Nothing comes back for text shorter than 5 characters or for empty rectangles.
    ''' </summary>
    Public Function _GetStrBMP(ByVal _Txt As String, ByVal _Font As Font, ByVal _Pen As Pen,
                               ByVal _Br1 As Brush, ByVal _Br2 As Brush,
                                ByVal _Rect1 As Rectangle, _
                                ByVal _Rect2 As Rectangle, _
                                ByVal _Rect3 As Rectangle) As Bitmap
        Try
            Dim _Bmp As Bitmap
            Dim _Bmp1 As Bitmap = Nothing
            Dim _Bmp2 As Bitmap = Nothing
            Dim _Bmp3 As Bitmap = Nothing
            Dim _Txt1 As String
            Dim _Txt2 As String
            Dim _Txt3 As String
            Dim _X0 As Integer
            Dim _X1 As Integer
            Dim _X2 As Integer
            Dim _W1 As Integer
            Dim _W2 As Integer
            Dim _W3 As Integer
            Dim _Y0 As Integer
            Dim _Y1 As Integer
            Dim _Y2 As Integer
            Dim _H1 As Integer
            Dim _H2 As Integer
            Dim _H3 As Integer
            Dim _G As Graphics

            If _Txt.Length < 5 Then Return Nothing

            _Txt1 = _Txt.Substring(0, _Txt.Length - 3)
            _Txt2 = _Txt.Substring(_Txt.Length - 3, 1)
            _Txt3 = _Txt.Substring(_Txt.Length - 2)

            _X0 = _Rect1.X : _Y0 = _Rect1.Y
            _X1 = _Rect2.X : _Y1 = _Rect2.Y
            _X2 = _Rect3.X : _Y2 = _Rect3.Y

            _W1 = _Rect1.Width : _H1 = _Rect1.Height
            _W2 = _Rect2.Width : _H2 = _Rect2.Height
            _W3 = _Rect3.Width : _H3 = _Rect3.Height

            If _W1 + _W2 + _W3 < 1 OrElse _H1 < 1 Then
                Return Nothing
            End If

            ' The canvas is widened by _Mod * 60 and heightened by _Mod beyond the three parts.
            _Bmp = New Bitmap(_W1 + _W2 + _W3 + _Mod * 60, _H1 + _Mod)
            _G = Graphics.FromImage(_Bmp)

            Try
                _G.Clear(Color.Transparent)

                _Bmp1 = _GetStrBMP(_Txt1, _Font, _Pen, _Br1, _Rect1)
                _G.DrawImage(_Bmp1, 0, 0)
                If _DebugMode = True Then _G.DrawRectangle(_Pen_Dbg, New Rectangle(0, 0, _W1, _H1))

                _Bmp2 = _GetStrBMP(_Txt2, _Font, _Pen, _Br2, _Rect2)
                ' The separator starts half its own width after the first part and is centred
                ' vertically: W1=60, W2=20, H1=50, H2=30 puts it at (70, 10).
                _G.DrawImage(_Bmp2, _W1 + CInt(_W2 / 2), CInt((_H1 - _H2) / 2))
                If _DebugMode = True Then _G.DrawRectangle(_Pen_Dbg,
                                New Rectangle(_W1 + CInt(_W2 / 2), CInt((_H1 - _H2) / 2), _W2, _H2))

                _Bmp3 = _GetStrBMP(_Txt3, _Font, _Pen, _Br1, _Rect3)
                ' The last part starts two separator widths after the first, at x=100 with the
                ' numbers above, so that the separator has a margin on each side.
                _G.DrawImage(_Bmp3, _W1 + _W2 * 2, 0)
                If _DebugMode = True Then _G.DrawRectangle(_Pen_Dbg,
                                New Rectangle(_W1 + _W2 * 2, 0, _W3, _H3))

            Finally
                If _G IsNot Nothing Then _G.Dispose()
                ' The three part bitmaps are disposed only after they have been copied onto the
                ' canvas. _DispObj skips any part that was never created.
                _DispObj(_Bmp1, _Bmp2, _Bmp3)
            End Try

            Return _Bmp

        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the box around the pixels whose fourth byte (alpha in 32-bit ARGB layout) is
    ''' non-zero. It scans separately for the first such row from the top, the first column from the
    ''' left, the last row and the last column. Pixels spanning x 3..10 and y 2..7 give (3, 2, 7,
    ''' 5), so the width and height exclude the last pixel. With no such pixel the initial values
    ''' remain, so a 100x40 bitmap gives (100, 40, -101, -41). The pixel format must have at least 4
    ''' bytes per pixel for the +3 offset.
    ''' </summary>
    Public Function _Mesure_String_Sub(ByVal _MesTxtBMP As Bitmap) As Rectangle
        Try
            Dim _Rect2 As Rectangle
            Dim _Data As System.Drawing.Imaging.BitmapData
            Dim _Wid As Integer
            Dim _FindFlg As Boolean
            Dim _Height As Integer
            Dim _Width As Integer
            Dim _Add As Integer
            Dim _PixFmt As System.Drawing.Imaging.PixelFormat
            Dim _Y As Integer
            Dim _R() As Byte
            Dim _Scan0 As IntPtr

            Dim _X As Integer
            Dim _W1 As Integer
            Dim _W2 As Integer
            Dim _H1 As Integer
            Dim _H2 As Integer

            If _MesTxtBMP Is Nothing Then Return Nothing

            _Width = _MesTxtBMP.Width
            _Height = _MesTxtBMP.Height

            _W1 = _Width : _W2 = -1
            _H2 = _Height : _H1 = -1

            _PixFmt = _MesTxtBMP.PixelFormat
            ' Bytes per pixel, for example 32 bits gives 4.
            _Wid = System.Drawing.Image.GetPixelFormatSize(_PixFmt) / 8

            '通常はその時点で来ている間にデータが変わってはいけないので Lockする
            _Data = _MesTxtBMP.LockBits(New Rectangle(0, 0, _MesTxtBMP.Width, _MesTxtBMP.Height),
                        System.Drawing.Imaging.ImageLockMode.ReadWrite, _PixFmt)

            _Scan0 = _Data.Scan0
            'データを得る
            ReDim _R((_Data.Stride * _MesTxtBMP.Height) - 1)

            '_R配列にデータをコピー
            System.Runtime.InteropServices.Marshal.Copy(_Scan0, _R, 0, _R.Length)

            _FindFlg = False
            For _Y = 0 To _Data.Height - 1
                For _X = 0 To _Data.Width - 1
                    _Add = _Y * _Data.Stride + (_X * _Wid)
                    '透明な色を0番目と見なす
                    If _R(_Add + 3) > 0 Then
                        _H2 = _Y : _FindFlg = True
                        Exit For
                    End If
                Next
                If _FindFlg = True Then Exit For
            Next

            _FindFlg = False
            For _X = 0 To _Data.Width - 1
                For _Y = 0 To _Data.Height - 1
                    _Add = _Y * _Data.Stride + (_X * _Wid)
                    '透明な色を0番目と見なす
                    If _R(_Add + 3) > 0 Then
                        _W1 = _X : _FindFlg = True
                        Exit For
                    End If
                Next
                If _FindFlg = True Then Exit For
            Next

            _FindFlg = False
            For _Y = _Data.Height - 1 To 0 Step -1
                For _X = _Data.Width - 1 To 0 Step -1
                    _Add = _Y * _Data.Stride + (_X * _Wid)
                    '透明な色を0番目と見なす
                    If _R(_Add + 3) > 0 Then
                        _H1 = _Y : _FindFlg = True
                        Exit For
                    End If
                Next
                If _FindFlg = True Then Exit For
            Next

            _FindFlg = False
            For _X = _Data.Width - 1 To 0 Step -1
                For _Y = _Data.Height - 1 To 0 Step -1
                    _Add = _Y * _Data.Stride + (_X * _Wid)
                    '透明な色を0番目と見なす
                    If _R(_Add + 3) > 0 Then
                        _W2 = _X : _FindFlg = True
                        Exit For
                    End If
                Next
                If _FindFlg = True Then Exit For
            Next

            ' The bits stay locked only while the copy is taken; the scans read the copied array.
            _MesTxtBMP.UnlockBits(_Data)

            _Rect2 = New Rectangle(_W1, _H2, _W2 - _W1, _H1 - _H2)

            Return _Rect2

        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Removes a "%lim:N%" tag (matched case-insensitively) from the referenced text and returns N.
    ''' The text stays unchanged and -1 is returned when there is no tag or N is not numeric.
    ''' "%lim:30%Hello" returns 30 and leaves "Hello". For a tag later in the text, the one
    ''' character just before it is dropped too, so "Hi %lim:5%there" becomes "Hithere". A tag
    ''' without a closing % makes Substring throw, which is logged, and -1 is returned.
    ''' </summary>
    Public Function _ChkLim(ByRef _Txt As String) As Integer
        Try
            Dim _Pos1 As Integer
            Dim _Wk As String
            Dim _Pos2 As Integer

            _Pos1 = _Txt.ToLower.IndexOf("%lim:")
            If _Pos1 > -1 Then
                _Pos2 = _Txt.ToLower.IndexOf("%", _Pos1 + 1)
                _Wk = _Txt.Substring(_Pos1 + 5, _Pos2 - (_Pos1 + 5))
                If (IsNumeric(_Wk)) Then
                    Dim _Num As Integer
                    _Num = CInt(_Wk)

                    If _Pos1 = 0 Then
                        _Txt = _Txt.Substring(_Pos2 + 1)
                    Else
                        _Txt = _Txt.Substring(0, _Pos1 - 1) &
                                _Txt.Substring(_Pos2 + 1)
                    End If
                    Return _Num
                End If
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return -1
    End Function

    ''' <summary>
    ''' Takes an Object so that it can serve as a parameterized thread start. If a marquee is still
    ''' showing, it raises _MsgAbt and waits one second so the running display can stop before the
    ''' text is replaced.
    ''' </summary>
    Public Sub _Thr_Marquee_Msg(ByVal _Msg As Object)
        Try

            If _InMarquee = True Then
                _MsgAbt = True
                Threading.Thread.Sleep(1000)
            End If

            _MarqueeTxt = _Msg.ToString
            _FormMsgFull._FormMsgFull_Disp()

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only a non-empty http or https URL, or a path to an existing file, is acted on. An .mp3 or
    ''' .wav target is handed to the _WMP_MP3 player object instead of being started as a process.
    ''' </summary>
    Public Sub _Exc_Pgm(ByVal _Pgm As String)
        Try
            Dim _ExeProcess As New System.Diagnostics.Process
            Dim _Wk As DateTime

            If _Pgm = "" Then Return
            If Not _Pgm.ToLower.StartsWith("http://") AndAlso
                Not _Pgm.ToLower.StartsWith("https://") AndAlso
                Not File.Exists(_Pgm) Then Return

            If Path.GetExtension(_Pgm).ToLower = ".mp3" OrElse
                    Path.GetExtension(_Pgm).ToLower = ".wav" Then
                _WMP_MP3.URL = _Pgm
                If _RqOffset = True Then
                    _Wk = Now
                    ' _LimitTimeOne is set five seconds ahead, plus _RqOffsetTime minutes when
                    ' _RqOffset is set, and _InMP3Play marks the playback.
                    _LimitTimeOne = _Wk.AddMinutes(_RqOffsetTime).AddSeconds(5)
                Else
                    _Wk = Now
                    _LimitTimeOne = _Wk.AddSeconds(5)
                End If
                _InMP3Play = True

            Else
                _ExeProcess.StartInfo.FileName = _Pgm
                _ExeProcess.StartInfo.Arguments = ""
                _ExeProcess.Start()
                ' Dispose releases only this Process object once Start has returned.
                _ExeProcess.Dispose()
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Disposes each argument that is not Nothing, so objects that were never created can be
    ''' passed.
    ''' </summary>
    Private Sub _DispObj(ByVal ParamArray _Objs() As IDisposable)
        For Each _Obj As IDisposable In _Objs
            If _Obj IsNot Nothing Then _Obj.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Disposes the existing pens and brushes before it creates new ones from the current _Col_
    ''' fields. The pen widths are fixed here, and the debug pen is always orange, whatever the
    ''' settings.
    ''' </summary>
    Public Sub _Make_Pen()
        Try
            _DispObj(_Pen_Border, _Pen_Long, _Pen_Short, _Pen_Sec,
                     _Pen_Shadow6, _Pen_Shadow5, _Pen_Shadow4, _Pen_Shadow2, _Pen_Dbg,
                     _Br_Mark1, _Br_Mark3, _Br_Mark6, _Br_Mark12, _Br_Date, _Br_Time,
                     _Br_Weather, _Br_Center)
            _Pen_Border = New Pen(_Col_Border, 4)
            _Pen_Long = New Pen(_Col_Long, 3)
            _Pen_Short = New Pen(_Col_Short, 4)
            _Pen_Sec = New Pen(_Col_Sec, 2)

            _Pen_Shadow6 = New Pen(_Col_Shadow, 6)
            _Pen_Shadow5 = New Pen(_Col_Shadow, 5)
            _Pen_Shadow4 = New Pen(_Col_Shadow, 4)
            _Pen_Shadow2 = New Pen(_Col_Shadow, 2)

            _Pen_Dbg = New Pen(Color.Orange, 2)

            _Br_Mark1 = New SolidBrush(_Col_Mark1)
            _Br_Mark3 = New SolidBrush(_Col_Mark3)
            _Br_Mark6 = New SolidBrush(_Col_Mark6)
            _Br_Mark12 = New SolidBrush(_Col_Mark12)
            _Br_Date = New SolidBrush(_Col_Date)
            _Br_Time = New SolidBrush(_Col_Time)
            _Br_Weather = New SolidBrush(_Col_Weather)
            _Br_Center = New SolidBrush(_Col_Center)

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sends WM_SETREDRAW with 0 to suspend painting of the control. Each call must be matched by
    ''' EndControlUpdate, or the control stays unpainted.
    ''' </summary>
    Public Sub BeginControlUpdate(ByVal control As Control)
        Dim _HandleRef As New HandleRef(control, control.Handle)

        SendMessage(_HandleRef, WM_SETREDRAW, IntPtr.Zero, IntPtr.Zero)
    End Sub

    Public Sub EndControlUpdate(ByVal control As Control)
        Dim _HandleRef As New HandleRef(control, control.Handle)

        SendMessage(_HandleRef, WM_SETREDRAW, New IntPtr(1), IntPtr.Zero)
        ' Painting is turned back on with a wParam of 1, and changes made while it was off are not
        ' drawn until the control is invalidated.
        control.Invalidate()
    End Sub

    ''' <summary>
    ''' Reads the volume of wave-out device 0, whose low 16 bits are the left channel and high 16
    ''' bits the right, and stores each channel as a percentage of FFFF. A packed value of hex
    ''' 8000FFFF gives left 100 and right about 50. On a non-zero status both channels fall back to
    ''' 6000, which is about 9.2 percent.
    ''' </summary>
    Public Sub _GetVol()
        Try
            Dim _lngVolume As Long
            Dim _Sts As Integer
            Dim _vntLeft As Long
            Dim _vntRight As Long

            _Sts = waveOutGetVolume(0, _lngVolume)
            If _Sts = 0 Then
                _vntLeft = _lngVolume And CLng(&HFFFF&)
                ' Masking keeps the upper half, dividing by 65536 shifts it down, and the final
                ' mask trims it to 16 bits.
                _vntRight = (_lngVolume And &HFFFF0000) / 65536 And CLng(&HFFFF&)
            Else
                _vntLeft = 6000
                _vntRight = 6000
            End If

            _CurVolL = _vntLeft / &HFFFF * 100
            _CurVolR = _vntRight / &HFFFF * 100

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Scales each percentage to 0..65535 and packs right into the high word and left into the low
    ''' word through a hex string. Right 100 and left 50 give FFFF and 8000 (32767.5 rounds to
    ''' even), which is hex FFFF8000. True is returned only when waveOutSetVolume reports 0.
    ''' </summary>
    Public Function _SetVol(ByVal _VolR As Integer, _
                            ByVal _VolL As Integer) As Boolean
        Try
            Dim _L As Long
            Dim _R As Long
            Dim _Ret As Long

            ' A value above 100 becomes 10, not 100.
            If _VolR > 100 Then _VolR = 10
            If _VolL > 100 Then _VolL = 10

            _R = 65535 * _VolR / 100
            _L = 65535 * _VolL / 100
            _Ret = CLng("&H" & Hex$(_R).PadLeft(4, "0") & Hex$(_L).PadLeft(4, "0"))
            If waveOutSetVolume(0, _Ret) = 0 Then Return True

        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Searches the tab page at _Idx of _FormTempTim's tab control, including nested controls, and
    ''' returns the first control with the name, or Nothing. An index out of range throws, which is
    ''' logged, and Nothing is returned.
    ''' </summary>
    Public Function _GetCtrl(ByVal _CtrlName As String, ByVal _Idx As Integer) As Control
        Try
            Dim _Ctrl As Control = Nothing
            Dim _CtrlAry() As Control

            _CtrlAry = _FormTempTim._TC_TT.TabPages.Item(_Idx).Controls.Find(_CtrlName, True)
            If _CtrlAry.Length > 0 Then _Ctrl = _CtrlAry(0)
            Return _Ctrl

        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Maps the action label shown in the timer settings to its numeric code, from 0 for "何もしない" up
    ''' to 9 for "アラーム". Any other text returns -1.
    ''' </summary>
    Public Function _GetAct(ByVal _Val As String) As Integer
        Try
            Select Case _Val
                Case "何もしない"
                    Return 0
                Case "MP3再生"
                    Return 1
                Case "ファイル実行"
                    Return 2
                Case "メッセージ"
                    Return 3
                Case "シャットダウン"
                    Return 4
                Case "再起動"
                    Return 5
                Case "予告"
                    Return 6
                Case "スリープ"
                    Return 7
                Case "スリープ_復帰"
                    Return 8
                Case "アラーム"
                    Return 9
            End Select
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return -1
    End Function

    ''' <summary>
    ''' Returns a pair made of the display text and its reading, converted to hiragana. "|X" uses X
    ''' for both. "A|B" gives the trimmed A and B. "A|" derives the reading from A through
    ''' JPReverseConv.Main. Text without "|" also derives its reading there, and falls back to the
    ''' text itself when the conversion returns "". Empty input gives two empty strings.
    ''' </summary>
    Public Function _Get_Kana(ByVal _Src As String) As String()
        Dim _Ret(1) As String

        Try

            _Ret(0) = ""
            _Ret(1) = ""

            If _Src = "" Then Return _Ret

            _Src = Trim(_Src)
            If (_Src.IndexOf("|")) > -1 Then
                If _Src.StartsWith("|") Then
                    _Ret(0) = _Src.Substring(1)
                    _Ret(1) = _Ret(0)
                Else
                    _Ret(0) = Trim(_Src.Substring(0, _Src.IndexOf("|")))
                    If _Src.EndsWith("|") Then
                        _Ret(1) = JPReverseConv.Main(
                            _Src.Substring(0, _Src.Length - 1))
                    Else
                        _Ret(1) = _Src.Substring(_Src.IndexOf("|") + 1)
                    End If
                End If
            Else
                _Ret(0) = _Src
                Dim _Wk As String
                _Wk = JPReverseConv.Main(_Src)
                If _Wk = "" Then
                    _Ret(1) = _Src
                Else
                    _Ret(1) = _Wk
                End If
            End If

            If _Ret(1) <> "" Then
                _Ret(1) = StrConv(_Ret(1), VbStrConv.Hiragana, 0)
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try

        Return _Ret
    End Function

    ''' <summary>
    ''' A path that GetFullPath rejects gives False without being logged. Otherwise the result is
    ''' whether the file exists.
    ''' </summary>
    Public Function _Path_Valid(ByVal _Path As String) As Boolean

        Try
            Path.GetFullPath(_Path)
        Catch ex As Exception
            Return False
        End Try

        If File.Exists(_Path) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Nothing, non-numeric strings and other types such as Decimal or Byte give 0. Numeric strings
    ''' and the listed numeric types go through CInt, which rounds to even (2.5 gives 2). An
    ''' overflow is logged, and 0 is returned.
    ''' </summary>
    Public Function _ChgInt(ByVal _Obj As Object) As Integer
        Try
            Dim _Wk As Integer = 0

            If _Obj Is Nothing Then
                _Wk = 0
                Return 0
            End If

            If TypeOf (_Obj) Is String Then
                If IsNumeric(_Obj) Then
                    _Wk = CInt(_Obj)
                Else
                    _Wk = 0
                End If
                Return _Wk
            End If

            If TypeOf _Obj Is Single OrElse
                TypeOf _Obj Is Double OrElse
                TypeOf _Obj Is Short OrElse
                TypeOf _Obj Is Integer OrElse
                TypeOf _Obj Is Long Then
                _Wk = CInt(_Obj)
            End If

            Return _Wk
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Any value becomes its trimmed string form, and Nothing gives "".
    ''' </summary>
    Public Function _ChgStr(ByVal _Obj As Object) As String
        Try
            Dim _Wk As String = ""

            If _Obj Is Nothing Then
                _Wk = ""
                Return ""
            End If

            If TypeOf (_Obj) Is String Then
                _Wk = Trim(CType(_Obj, String))
            Else
                _Wk = Trim(_Obj.ToString)
            End If

            Return Trim(_Wk)
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Anything that is not a DateTime, including Nothing, yields midnight on 1900/01/01.
    ''' </summary>
    Public Function _ChgDate(ByVal _Obj As Object) As DateTime
        Dim _Wkdt As DateTime = DateValue("1900/01/01 00:00:00")

        Try
            If TypeOf (_Obj) Is DateTime Then _Wkdt = CType(_Obj, DateTime)
        Catch ex As Exception
            _LogOut(ex)
        End Try

        Return _Wkdt
    End Function

    ''' <summary>
    ''' Accepts exactly five characters containing a colon and reads the hours from the first two
    ''' and the minutes from the last two. The result is the next occurrence of that time, so at
    ''' 14:00 "09:30" gives tomorrow at 09:30. Hours and minutes are not range checked, so "25:00"
    ''' lands at 01:00 one day later. Anything malformed returns _NullDate.
    ''' </summary>
    Public Function _ChgTime(ByVal _SStrData As String) As DateTime
        Dim _RtCode As DateTime

        Try
            Dim _Hr As String
            Dim _Min As String

            _RtCode = _NullDate
            _SStrData = Trim(_SStrData)
            If _SStrData = "" OrElse _
                _SStrData.Length <> 5 OrElse _
                _SStrData.IndexOf(":") = -1 Then
                Return _RtCode
            End If

            _Hr = _SStrData.Substring(0, 2)
            _Min = _SStrData.Substring(3, 2)
            If Not IsNumeric(_Hr) OrElse _
                    Not IsNumeric(_Min) Then
                Return _RtCode
            End If

            _RtCode = Today.AddHours(CInt(_Hr)).AddMinutes(CInt(_Min))

            If _RtCode < Now Then _RtCode = _RtCode.AddDays(1)

            Return _RtCode

        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return _NullDate
    End Function

    ''' <summary>
    ''' Decodes an HHMMSS integer into that time of today: 93015 gives hours Int(9.3015)=9, minutes
    ''' Int(30.15)=30 and seconds 15, so 09:30:15.
    ''' </summary>
    Public Function _IntTime2Dt(ByVal _SrcTim As Integer) As DateTime
        Try
            Dim _Hr As Integer
            Dim _Mi As Integer
            Dim _Sc As Integer

            _Hr = Int(_SrcTim / 10000)
            _Mi = Int((_SrcTim - _Hr * 10000) / 100)
            _Sc = Int(_SrcTim Mod 100)

            Return Today.AddHours(_Hr).AddMinutes(_Mi).AddSeconds(_Sc)
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return _NullDate
    End Function

    ''' <summary>
    ''' Inverse of _IntTime2Dt: 09:30:15 packs to 9*10000 + 30*100 + 15 = 93015, and the date part
    ''' is dropped.
    ''' </summary>
    Public Function _Dt2IntTime(ByVal _DtTm As DateTime) As Integer
        Try
            Return _DtTm.Hour * 10000 + _DtTm.Minute * 100 + _DtTm.Second
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Steps back Day-1 days to the 1st, adds a month and subtracts a day. The 20th of a 30-day
    ''' month therefore gives the 30th. The time of day is kept, and the parameter shadows the
    ''' module's _SelDate.
    ''' </summary>
    Public Function _LastDt(ByVal _SelDate As DateTime) As DateTime
        Try
            Dim _WkDt1 As DateTime
            Dim _WkDt2 As DateTime

            _WkDt1 = DateAdd(DateInterval.Day, _SelDate.Day * -1 + 1, _SelDate)
            _WkDt2 = DateAdd(DateInterval.Month, 1, _WkDt1)
            Return DateAdd(DateInterval.Day, -1, _WkDt2)
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return _NullDate
    End Function

    ''' <summary>
    ''' Moves back Day-1 days to the first of the same month, keeping the time of day.
    ''' </summary>
    Public Function _TopDt(ByVal _SelDate As DateTime) As DateTime
        Try
            Return DateAdd(DateInterval.Day, _SelDate.Day * -1 + 1, _SelDate)
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return _NullDate
    End Function

End Module
