' Keeps shared state for a clock display with a music player: it saves the playlist to a text
' file, steps a Windows Media Player instance through that playlist in sequential or random order,
' and paints the shading behind the digital and analog clock areas. The playback routines share
' the flags _RqFeed, _InPause and _InMP3Play. _WMP_StatusChange sets _RqFeed when a track ends,
' which asks for _Feed_Play to run again, and it stretches _LimitTimeOne to the track's length
' once playing starts. _DrawHatch and _DrawHatchM build the same region _RgnD from the string
' rectangles and flags: the first fills it with solid, hatched or gradient colour, the second lays
' a half-transparent black layer over it while _InMarquee is set. Every routine catches its
' exceptions and passes them to _LogOut.
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text
Imports WMPLib

Partial Public Module Module1
	Public _ModH%
	Public _MaxH%
	''' <summary>
	''' In sequential mode this is the index of the next track to start. In random mode it is the
	''' index last chosen.
	''' </summary>
	Public _PlayListPos%
	Public _Rq1Line As Boolean, _RqAnalog As Boolean, _RqDigital As Boolean, _RqDoWD As Boolean, _RqDoWT As Boolean
	Public _RqFeed As Boolean, _RqGradHatch_A As Boolean, _RqGradHatch_D As Boolean, _RqHatch As Boolean, _RqHatchAnalog As Boolean, _RqHatchDigital As Boolean
	Public _RqRandam As Boolean
	Public _RqREdge As Boolean
	Public _RqWeather As Boolean
	Public _RqTimeOnly As Boolean
	Public _InMarquee As Boolean
	Public _InPause As Boolean
	Public _DebugMode As Boolean
	Public _WeatherValid As Boolean
	Public _HatchStyle$
	''' <summary>
	''' Set 5 seconds ahead when a track is assigned, then moved to now plus the track duration once
	''' the player reports Playing.
	''' </summary>
	Public _LimitTimeOne As DateTime
	Public _Col_Hat_A_In As Color, _Col_Hat_A_Out As Color, _Col_Hat_D_Top As Color, _Col_Hat_D_Btm As Color
	Public _Pen_Dbg As Pen
	Public _StrRect1A As Rectangle, _StrRect1B As Rectangle, _StrRect2A As Rectangle, _StrRect2B As Rectangle, _StrRect3 As Rectangle
	''' <summary>
	''' Rebuilt on every draw; the old region is disposed before it is replaced.
	''' </summary>
	Public _RgnD As Region, _RgnG As Region
	Public _WMP_MP3 As WMPLib.WindowsMediaPlayer

#Region "PlayList***********************************************************************"
	''' <summary>
	''' Writes every playlist key on its own line in code page 932 (Shift_JIS), replacing the file.
	''' The played flags held as values are not written. An empty playlist deletes the file instead,
	''' so no old list stays on disk.
	''' </summary>
	Sub _Write_PlayList()
		Try
			Dim _I%
			If _PlayList.Count > 0 Then
				Using Write_PlayList As New StreamWriter(_MyPath & "\LorriVan_PlayList.txt", False, System.Text.Encoding.GetEncoding(932))
					For _I = 0 To _PlayList.Count - 1
						Write_PlayList.WriteLine(_PlayList.Keys.Item(_I))
					Next
				End Using
			ElseIf File.Exists(_MyPath & "\LorriVan_PlayList.txt") Then
				File.Delete(_MyPath & "\LorriVan_PlayList.txt")

			End If
		Catch ex As Exception
			_LogOut(ex)

		End Try
	End Sub

#End Region

#Region "WMP___"
	''' <summary>
	''' Picks the next track and starts it by assigning the player's URL. Playlist values serve as
	''' played flags in both modes.
	''' </summary>
	Sub _Feed_Play()
		Try
			Dim Ransu As New Random, _I%
			If _RqRandam Then
				'すべてのPlayListが True なら、すべて False に戻す
				If _PlayList.ContainsValue(False) = False Then
					For _I = 0 To _PlayList.Count - 1
						_PlayList.Item(_PlayList.Keys.Item(_I)) = False
					Next
				End If
				Do
					' Random.Next excludes its upper bound, so the index falls in 0 to Count-1.
					' The loop keeps drawing until it finds an unplayed track.
					_PlayListPos = Ransu.Next(0, _PlayList.Count)
				Loop While _PlayList.Values.Item(_PlayListPos)
				_WMP_MP3.URL = _PlayList.Keys.Item(_PlayListPos)
				_PlayList.Item(_PlayList.Keys.Item(_PlayListPos)) = True
			Else
				' Wraps to the start after the last track. With Count 4, a position of 4 becomes
				' 0.
				If _PlayListPos = _PlayList.Count Then _PlayListPos = 0
				_WMP_MP3.URL = _PlayList.Keys.Item(_PlayListPos)
				_PlayList.Item(_PlayList.Keys.Item(_PlayListPos)) = True
				_PlayListPos += 1
			End If
			' Sets a provisional limit of 5 seconds. With an offset, it is measured on the clock
			' shifted by _RqOffsetTime minutes, matching the comparison in _WMP_StatusChange.
			If _RqOffset Then
				_LimitTimeOne = Now.AddMinutes(_RqOffsetTime).AddSeconds(5)
			Else
				_LimitTimeOne = Now.AddSeconds(5)
			End If
			_InMP3Play = True

		Catch ex As Exception
			_InMP3Play = False
			_LogOut(ex)

		Finally
			' Cleared whether or not the track started, so one request leads to at most one
			' attempt here.
			_RqFeed = False
			_InPause = False

		End Try
	End Sub
	Sub _Stop_Play()
		Try
			_WMP_MP3.controls.stop()
		Catch ex As Exception
			_LogOut(ex)
		Finally
			' The flags are reset even if the player call throws.
			_RqFeed = False
			_InMP3Play = False
			_InPause = False
		End Try
	End Sub
	Sub _Pause_Play()
		Try
			_WMP_MP3.controls.pause()
		Catch ex As Exception
			_LogOut(ex)
		Finally
			_RqFeed = False
			' Clearing _InMP3Play means a later MediaEnded state does not request the next track.
			_InPause = True
			_InMP3Play = False
		End Try
	End Sub
	Sub _Resume_Play()
		Try
			_WMP_MP3.controls.play()
		Catch ex As Exception
			_LogOut(ex)
		Finally
			_RqFeed = False
			_InPause = False
			_InMP3Play = True
		End Try
	End Sub
	''' <summary>
	''' Handles a player state change. MediaEnded requests the next track only while _InMP3Play is
	''' set. Playing replaces the provisional limit with the real duration. Example: a 240 s track
	''' was given now+5 by _Feed_Play. Moments later less than 5 s remain, so the limit becomes
	''' now+240. Later Playing events see about 240 s left and leave it alone.
	''' </summary>
	Sub _WMP_StatusChange()

		Try
			If _WMP_MP3.playState = WMPLib.WMPPlayState.wmppsMediaEnded Then
				If _InMP3Play Then _RqFeed = True
			ElseIf _WMP_MP3.playState = WMPLib.WMPPlayState.wmppsPlaying Then
				Dim _Dur#
				If _RqOffset Then
					' The offset branch compares against the same minute-shifted clock _Feed_Play
					' used to set the limit.
					If (_LimitTimeOne.Subtract(Now.AddMinutes(_RqOffsetTime))).TotalSeconds < 5 Then
						_Dur = _WMP_MP3.currentMedia.duration
						_LimitTimeOne = Now.AddMinutes(_RqOffsetTime).AddSeconds(_Dur)
					End If
				Else
					If (_LimitTimeOne.Subtract(Now)).TotalSeconds < 5 Then
						_Dur = _WMP_MP3.currentMedia.duration
						_LimitTimeOne = Now.AddSeconds(_Dur)
					End If
				End If
			End If

		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Sub _WMP_Notice_StatusChange()
		Try
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

#End Region

#Region "Hatch(90=GDI +HatchBrush)"
	''' <summary>
	''' Builds _RgnD for the digital panel, then fills it and the analog dial with a solid, hatched
	''' or gradient brush.
	''' </summary>
	Sub _DrawHatch(ByRef _Gwk As Graphics)
		Try
			Dim _Hb As HatchBrush, _Rgb As Color, _HatRectD As Rectangle, _HatRectG As Rectangle, _HatRectW As Rectangle, _h%, _w%, _i%, _Lft%, _Tp%, _TpD%, _hStep%
			Dim _Rct As New Rectangle(0, 0, 0, 0), _SolBrush As SolidBrush

			If _RqDigital Then
				Dim _LftWk%, _TpWk%
				' With the analog dial shown, the panel starts half a dial plus 4 to the right,
				' and each row is widened by half a dial. For _ModH 200 that gives _LftWk 104 and
				' _TpWk 100. Assigning "/" results to Integer rounds half to even, so _ModH 201
				' gives 100.
				If _RqAnalog Then
					_LftWk = (_ModH / 2) + 4
					_TpWk = (_ModH / 2)
				Else
					_LftWk = 0
					_TpWk = 0
				End If

				If _RgnD IsNot Nothing Then _RgnD.Dispose()
				' Single-line mode uses one rectangle at the origin, as wide as the four string
				' rectangles plus 4*_Mod, with the weather string added when requested.
				If _Rq1Line Then
					_Lft = 0
					_Tp = 0
					_LftWk = 0
					_TpD = 0
					_w = _Mod * 4 + _StrRect1A.Width + _StrRect1B.Width + _StrRect2A.Width + _StrRect2B.Width
					If _RqWeather Then _w = _w + (_Mod + _StrRect3.Width)
					_h = _MaxH + _Mod * 2
					_HatRectD = New Rectangle(_Lft, _Tp, _w, _h)
					_RgnD = New Region(_HatRectD)
					_w = _RgnD.GetBounds(_Gwk).Width
				Else
					' Stacked mode uses up to three rows: date (_HatRectD), time (_HatRectG) and
					' weather (_HatRectW). Time-only mode leaves the date row empty.
					If _RqTimeOnly = False Then
						_Lft = _LftWk
						If _RqAnalog Then _Tp = _YMod0 - (_Mod * 2) Else _Tp = 0
						_TpD = _Tp
						_w = _TpWk + _Mod * 4 + _StrRect1A.Width
						_h = _Mod * 4 + _MaxH
						If _RqDoWD Then _w = _w + (_StrRect1B.Width + _Mod * 1)
						_HatRectD = New Rectangle(_Lft, _Tp, _w, _h)
					Else
						_HatRectD = New Rectangle(0, 0, 0, 0)
					End If
					_Lft = _LftWk
					If _RqAnalog Then _Tp = _YMod0 Else _Tp = 0
					If _RqTimeOnly = False Then _Tp = _Tp + (_MaxH - _Mod)
					' _TpD keeps the top of the first drawn row; it is used only for the debug
					' outline.
					If _TpD = 0 Then _TpD = _Tp
					_w = _TpWk + _Mod * 4 + _StrRect2A.Width
					_h = _Mod * 4 + _MaxH
					If _RqDoWT Then _w = _w + (_StrRect2B.Width + _Mod)
					_HatRectG = New Rectangle(_Lft, _Tp, _w, _h)
					If (_RqTimeOnly = False) AndAlso _RqWeather AndAlso _WeatherValid Then
						_Lft = _LftWk
						If _RqAnalog Then _Tp = _YMod0 Else _Tp = 0
						_Tp = _Tp + (_MaxH * 2 + _Mod - _Mod)
						_w = _TpWk + _Mod * 4 + _StrRect3.Width
						_h = _Mod * 4 + _MaxH
						_HatRectW = New Rectangle(_Lft, _Tp, _w, _h)
					Else
						_HatRectW = New Rectangle(0, 0, 0, 0)
					End If
					' All rows share the width of the widest row plus _Mod.
					_w = _HatRectD.Width
					If _HatRectG.Width > _w Then _w = _HatRectG.Width
					If _HatRectW.Width > _w Then _w = _HatRectW.Width
					_w = _w + _Mod 'イクラか幅余裕がないと、String.Rect より狭い値が返ってくる！
					' Covers all rows with one rectangle whose right-hand top and bottom corners
					' are rounded to diameter _DC. The height is _MaxH+2*_Mod for the time row,
					' plus _MaxH+_Mod for each date or weather row shown.
					If _RqREdge Then
						_h = _MaxH + _Mod * 2
						If _RqTimeOnly = False Then _h = _h + (_MaxH + _Mod)
						If (_RqWeather = True) AndAlso (_WeatherValid = True) Then _h = _h + (_MaxH + _Mod)
						_HatRectD = New Rectangle(_LftWk, (_YMod0 - _Mod * 2), _w, _h + _Mod * 2)
						_RgnD = New Region(_HatRectD)
						Dim _l%, _m%, _n%, _o% 'Arc を付加
						_l = _LftWk + _w
						_m = _l - CInt(_DC / 2)
						_n = _YMod0 - _Mod
						_o = _n + CInt(_DC / 2)
						Dim _p%, _q% 'Arc を付加
						_p = _n + _h
						_q = _p - CInt(_DC / 2)
						' Each path runs along the edge to the corner, turns along the side, and
						' arcs back. This closes the sliver between the square corner and the
						' quarter circle, which Exclude then cuts away.
						Using _GPath As New GraphicsPath
							_GPath.AddLine(_m, _n, _l, _n)
							_GPath.AddLine(_l, _n, _l, _o)
							_GPath.AddArc(New Rectangle(_l - _DC, _n, _DC, _DC), 0.0F, -90.0F)
							_RgnD.Exclude(_GPath)
							_GPath.Reset()
							_GPath.AddLine(_m, _p, _l, _p)
							_GPath.AddLine(_l, _p, _l, _q)
							_GPath.AddArc(New Rectangle(_l - _DC, _p - _DC, _DC, _DC), 0.0F, 90.0F)
							_RgnD.Exclude(_GPath)
						End Using
					Else
						' Otherwise the region is the union of the row rectangles; the empty ones
						' add nothing.
						_RgnD = New Region(_HatRectD)
						_RgnD.Union(_HatRectG)
						If _WeatherValid Then _RgnD.Union(_HatRectW)
					End If
					' Cuts the dial circle out, so the digital fill never covers the analog face
					' drawn at the same (4,4,_ModH) square below.
					If _RqAnalog Then
						Using _GPath As New GraphicsPath
							_GPath.AddEllipse(New Rectangle(4, 4, _ModH, _ModH))
							_RgnD.Exclude(_GPath)
						End Using
					End If
				End If

				_h = _RgnD.GetBounds(_Gwk).Height
				' The style name is parsed into the HatchStyle enum. An unknown name throws and is
				' caught by the outer Catch.
				If _HatchStyle <> "" AndAlso _RqHatchDigital Then
					If _DebugMode Then _Gwk.DrawRectangle(_Pen_Dbg, New Rectangle(_LftWk, _TpD, _w, _h))
					If _RqGradHatch_D = False Then
						If _RqHatch Then
							_Hb = New HatchBrush(CType([Enum].Parse(GetType(HatchStyle), _HatchStyle), HatchStyle), _Col_Hat_D_Top, Color.Transparent)
							_Gwk.FillRegion(_Hb, _RgnD)
							_Hb.Dispose()
						Else
							_SolBrush = New SolidBrush(_Col_Hat_D_Top)
							_Gwk.FillRegion(_SolBrush, _RgnD)
							_SolBrush.Dispose()
						End If
					Else
						' Gradient mode cuts the region into 10 horizontal bands. _i=9 is the top
						' band in the top colour, and _i=0 is the bottom band in the bottom
						' colour. The last band takes the remainder: _h 105 gives _hStep 10 (10.5
						' rounds to even), nine 10 px bands, then one of 15 px.
						Dim _r%, _s%, _t%, _u%, _v%, _w2%, _rC%, _gC%, _bC%
						_r = _Col_Hat_D_Top.R : _s = _Col_Hat_D_Top.G : _t = _Col_Hat_D_Top.B
						_u = _Col_Hat_D_Btm.R : _v = _Col_Hat_D_Btm.G : _w2 = _Col_Hat_D_Btm.B
						_Lft = 0
						If (_Rq1Line = False) AndAlso (_RqAnalog = True) Then _Lft = _LftWk
						_hStep = _h / 10
						For _i = 9 To 0 Step -1
							If _RgnG IsNot Nothing Then _RgnG.Dispose()
							_RgnG = _RgnD.Clone()
							_Tp = _hStep * (9 - _i)
							' In the stacked analog layout the bands move down by _Mod+4, and by
							' half the weather string height more when there is no weather row.
							If (_Rq1Line = False) AndAlso (_RqAnalog = True) Then
								_Tp = _Tp + (_Mod + 4)
								If _WeatherValid = False Then _Tp = _Tp + (_StrRect3.Height / 2)
							End If
							If _i = 0 Then _hStep = _h - _hStep * 9
							_Rct = New Rectangle(_Lft, _Tp, _w, _hStep)
							_RgnG.Intersect(_Rct)
							' Interpolates linearly. With top R 0 and bottom R 90, _i=5 gives
							' 90-90/9*5 = 40.
							_rC = _u - (_u - _r) / 9 * _i
							_gC = _v - (_v - _s) / 9 * _i
							_bC = _w2 - (_w2 - _t) / 9 * _i
							' Clamped to 0–255 because Color.FromArgb throws outside that range.
							If _rC < 0 Then _rC = 0
							If _rC > 255 Then _rC = 255
							If _gC < 0 Then _gC = 0
							If _gC > 255 Then _gC = 255
							If _bC < 0 Then _bC = 0
							If _bC > 255 Then _bC = 255
							_Rgb = Color.FromArgb(_rC, _gC, _bC)
							If _RqHatch Then
								_Hb = New HatchBrush(CType([Enum].Parse(GetType(HatchStyle), _HatchStyle), HatchStyle), _Rgb, Color.Transparent)
								_Gwk.FillRegion(_Hb, _RgnG)
								_Hb.Dispose()
							Else
								_SolBrush = New SolidBrush(_Rgb)
								_Gwk.FillRegion(_SolBrush, _RgnG)
								_SolBrush.Dispose()
							End If
						Next
					End If
				End If
			End If

			' Shades the analog face. Gradient mode draws 8 concentric ellipses from outer (_x=7,
			' outer colour) to inner (_x=0, inner colour), each painted over the last.
			If (_RqHatchAnalog = True) AndAlso _RqAnalog AndAlso (_HatchStyle <> "") Then
				If _RqGradHatch_A = False Then
					_Rct = New Rectangle(4, 4, _ModH, _ModH)
					If _RqHatch Then
						_Hb = New HatchBrush(CType([Enum].Parse(GetType(HatchStyle), _HatchStyle), HatchStyle), _Col_Hat_A_In, Color.Transparent)
						_Gwk.FillEllipse(_Hb, _Rct)
						_Hb.Dispose()
					Else
						_SolBrush = New SolidBrush(_Col_Hat_A_In)
						_Gwk.FillEllipse(_SolBrush, _Rct)
						_SolBrush.Dispose()
					End If
				Else
					Dim _r%, _t%, _g%, _x%
					Dim _rIn!, _tIn!, _gIn!, _rOt!, _tOt!, _gOt!
					Dim _Rctf As RectangleF, _hOt!, _vOt!, _hOf!, _vOf!
					_rIn = _Col_Hat_A_In.R : _tIn = _Col_Hat_A_In.G : _gIn = _Col_Hat_A_In.B
					_rOt = _Col_Hat_A_Out.R : _tOt = _Col_Hat_A_Out.G : _gOt = _Col_Hat_A_Out.B
					For _x = 7 To 0 Step -1
						_r = _rIn - (_rIn - _rOt) / 7 * _x
						_t = _tIn - (_tIn - _tOt) / 7 * _x
						_g = _gIn - (_gIn - _gOt) / 7 * _x
						If _r < 0 Then _r = 0
						If _r > 255 Then _r = 255
						If _t < 0 Then _t = 0
						If _t > 255 Then _t = 255
						If _g < 0 Then _g = 0
						If _g > 255 Then _g = 255
						_Rgb = Color.FromArgb(_r, _t, _g)
						' The diameter goes from _DC up to _ModH, centred on the dial. For _ModH
						' 200 and _DC 32: _x=7 gives 200 at offset 4, and _x=0 gives 32 at offset
						' 88.
						_hOt = CSng((_ModH - _DC) / 7 * _x) + _DC
						_vOt = CSng((_ModH - _DC) / 7 * _x) + _DC
						_hOf = (_ModH - _hOt) / 2 + 4
						_vOf = (_ModH - _vOt) / 2 + 4
						_Rctf = New RectangleF(_hOf, _vOf, _hOt, _vOt)
						If _RqHatch Then
							_Hb = New HatchBrush(CType([Enum].Parse(GetType(HatchStyle), _HatchStyle), HatchStyle), _Rgb, Color.Transparent)
							_Gwk.FillEllipse(_Hb, _Rctf)
							_Hb.Dispose()
						Else
							_SolBrush = New SolidBrush(_Rgb)
							_Gwk.FillEllipse(_SolBrush, _Rctf)
							_SolBrush.Dispose()
						End If
					Next
				End If
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	''' <summary>
	''' Runs only while _InMarquee is set. It repeats _DrawHatch's region layout, then darkens that
	''' area and the dial by drawing black bitmaps at half opacity.
	''' </summary>
	Sub _DrawHatchM(ByRef _Gwk As Graphics)
		Try
			If _InMarquee = False Then Exit Sub
			Dim _HatRectD As Rectangle, _HatRectG As Rectangle, _HatRectW As Rectangle, _h%, _w%, _Lft%, _Tp%, _TpD%
			Dim _Rct As New Rectangle(0, 0, 0, 0)

			' A new ColorMatrix starts as identity; Matrix33 = 0.5 halves each pixel's alpha when
			' drawn through _ia.
			Dim _cm As New ColorMatrix
			Dim _ia As New ImageAttributes
			_cm.Matrix00 = 1
			_cm.Matrix11 = 1
			_cm.Matrix22 = 1
			_cm.Matrix33 = 0.5
			_ia.SetColorMatrix(_cm)
			_cm.Matrix44 = 1

			If _RqDigital Then
				Dim _LftWk%, _TpWk%
				If _RqAnalog Then
					_LftWk = (_ModH / 2) + 4
					_TpWk = (_ModH / 2)
				Else
					_LftWk = 0
					_TpWk = 0
				End If

				If _RgnD IsNot Nothing Then _RgnD.Dispose()
				If _Rq1Line Then
					_Lft = 0
					_Tp = 0
					_LftWk = 0
					_TpD = 0
					_w = _Mod * 4 + _StrRect1A.Width + _StrRect1B.Width + _StrRect2A.Width + _StrRect2B.Width
					If _RqWeather Then _w = _w + (_Mod + _StrRect3.Width)
					_h = _MaxH + _Mod * 2
					_HatRectD = New Rectangle(_Lft, _Tp, _w, _h)
					_RgnD = New Region(_HatRectD)
					_w = _RgnD.GetBounds(_Gwk).Width
				Else
					If _RqTimeOnly = False Then
						_Lft = _LftWk
						If _RqAnalog Then _Tp = _YMod0 - (_Mod * 2) Else _Tp = 0
						_TpD = _Tp
						_w = _TpWk + _Mod * 4 + _StrRect1A.Width
						_h = _Mod * 4 + _MaxH
						If _RqDoWD Then _w = _w + (_StrRect1B.Width + _Mod * 1)
						_HatRectD = New Rectangle(_Lft, _Tp, _w, _h)
					Else
						_HatRectD = New Rectangle(0, 0, 0, 0)
					End If
					_Lft = _LftWk
					If _RqAnalog Then _Tp = _YMod0 Else _Tp = 0
					If _RqTimeOnly = False Then _Tp = _Tp + (_MaxH - _Mod)
					If _TpD = 0 Then _TpD = _Tp
					_w = _TpWk + _Mod * 4 + _StrRect2A.Width
					_h = _Mod * 4 + _MaxH
					If _RqDoWT Then _w = _w + (_StrRect2B.Width + _Mod)
					_HatRectG = New Rectangle(_Lft, _Tp, _w, _h)
					If (_RqTimeOnly = False) AndAlso _RqWeather AndAlso _WeatherValid Then
						_Lft = _LftWk
						If _RqAnalog Then _Tp = _YMod0 Else _Tp = 0
						_Tp = _Tp + (_MaxH * 2 + _Mod - _Mod)
						_w = _TpWk + _Mod * 4 + _StrRect3.Width
						_h = _Mod * 4 + _MaxH
						_HatRectW = New Rectangle(_Lft, _Tp, _w, _h)
					Else
						_HatRectW = New Rectangle(0, 0, 0, 0)
					End If
					_w = _HatRectD.Width
					If _HatRectG.Width > _w Then _w = _HatRectG.Width
					If _HatRectW.Width > _w Then _w = _HatRectW.Width
					_w = _w + _Mod 'イクラか幅余裕がないと、String.Rect より狭い値が返ってくる！
					If _RqREdge Then
						_h = _MaxH + _Mod * 2
						If _RqTimeOnly = False Then _h = _h + (_MaxH + _Mod)
						If (_RqWeather = True) AndAlso (_WeatherValid = True) Then _h = _h + (_MaxH + _Mod)
						_HatRectD = New Rectangle(_LftWk, (_YMod0 - _Mod * 2), _w, _h + _Mod * 2)
						_RgnD = New Region(_HatRectD)
						Dim _l%, _m%, _n%, _o% 'Arc を付加
						_l = _LftWk + _w
						_m = _l - CInt(_DC / 2)
						_n = _YMod0 - _Mod
						_o = _n + CInt(_DC / 2)
						Dim _p%, _q% 'Arc を付加
						_p = _n + _h
						_q = _p - CInt(_DC / 2)
						Using _GPath As New GraphicsPath
							_GPath.AddLine(_m, _n, _l, _n)
							_GPath.AddLine(_l, _n, _l, _o)
							_GPath.AddArc(New Rectangle(_l - _DC, _n, _DC, _DC), 0.0F, -90.0F)
							_RgnD.Exclude(_GPath)
							_GPath.Reset()
							_GPath.AddLine(_m, _p, _l, _p)
							_GPath.AddLine(_l, _p, _l, _q)
							_GPath.AddArc(New Rectangle(_l - _DC, _p - _DC, _DC, _DC), 0.0F, 90.0F)
							_RgnD.Exclude(_GPath)
						End Using
					Else
						_RgnD = New Region(_HatRectD)
						_RgnD.Union(_HatRectG)
						If _WeatherValid Then _RgnD.Union(_HatRectW)
					End If
					If _RqAnalog Then
						Using _GPath As New GraphicsPath
							_GPath.AddEllipse(New Rectangle(4, 4, _ModH, _ModH))
							_RgnD.Exclude(_GPath)
						End Using
					End If
				End If

				_h = _RgnD.GetBounds(_Gwk).Height
				' A black bitmap the size of the region bounds. When the dial is shown, a red
				' circle shifted into bitmap coordinates is made transparent, so the overlap with
				' the dial is not darkened by this image as well.
				Using _Bmp1 As New Bitmap(_w, _h)
					Using _g As Graphics = Graphics.FromImage(_Bmp1)
						_g.Clear(Color.Black)
						If _RqAnalog Then
							_g.FillEllipse(Brushes.Red, -6.0F - _RgnD.GetBounds(_g).X, 2.0F - _RgnD.GetBounds(_g).Y, _ModH + 4, _ModH + 4)
							_Bmp1.MakeTransparent(Color.Red)
						End If
						_Gwk.DrawImage(_Bmp1, New Rectangle(CInt(_RgnD.GetBounds(_Gwk).X) + 2, CInt(_RgnD.GetBounds(_Gwk).Y), _w + CInt(_ModH / 2), _h), 0, 0, _w - 2, _h, GraphicsUnit.Pixel, _ia)
					End Using
				End Using
			End If

			' Darkens the dial separately with a black circle drawn half-transparent over (2,2),
			' _ModH+4 square.
			If _RqAnalog Then
				Using _Bmp2 As New Bitmap(_ModH, _ModH)
					Using _g As Graphics = Graphics.FromImage(_Bmp2)
						_g.FillEllipse(Brushes.Black, New Rectangle(0, 0, _ModH, _ModH))
						_Gwk.DrawImage(_Bmp2, New Rectangle(2, 2, _ModH + 4, _ModH + 4), 0, 0, _ModH, _ModH, GraphicsUnit.Pixel, _ia)
					End Using
				End Using
			End If

		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
#End Region

End Module
