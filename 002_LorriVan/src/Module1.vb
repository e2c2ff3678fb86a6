' Saves the clock's settings to a text file and runs two background jobs: a named-pipe listener
' and a weather-forecast fetcher. _Write_Ini writes the module-level settings as Key=Value lines
' in code page 932 (Shift-JIS). _BGW_Pipe_DoWork waits for pipe clients in an endless loop and
' speaks the time once for each connection. _Get_Weather starts _Get_Weather_Sub on its own STA
' thread. That thread downloads the forecast page and parses three-hourly icons and temperatures
' into the shared _Weath and _Temp arrays. _WeatherValid is set only after both days parse, and
' _WeatherBusy stops fetches from overlapping.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Net
Imports System.IO
Imports System.math
Imports System.Threading
Imports Microsoft.Win32

Partial Public Module Module1 'LorriVanVer86 Forcast Ver.Flops


	''' <summary>
	''' Rewrites LorriVan.txt in the program folder from scratch, so a setting not written here is
	''' lost on the next save. Blank lines only group the keys, and any reader must match these key
	''' texts exactly.
	''' </summary>
	Public Sub _Write_Ini()

		Try
			Dim S_Weekday As String = ""   'Result
			Dim cnt As Integer  'WeekDayList

			' Joins the weekday list with commas and then trims the trailing comma. For example,
			' {1,3,5} becomes "1,3,5," and then "1,3,5". An empty list stays "".
			For Each cnt In _WeekdayList
				S_Weekday &= cnt.ToString & ","
			Next

			' The Length > 1 test still trims a single entry, because "1," has length 2 and
			' becomes "1".
			If S_Weekday <> "" AndAlso S_Weekday.Length > 1 Then S_Weekday = S_Weekday.Substring(0, S_Weekday.Length - 1)

			' The False argument truncates any existing file. If an exception is thrown partway
			' through, Using still disposes the writer, so the file keeps only the lines written
			' before the failure.
			Using fs As New IO.StreamWriter(_MyPath & "\LorriVan.txt", False, Encoding.GetEncoding(932))
				fs.WriteLine("X=" & _FormMainBoundX.ToString)
				fs.WriteLine("Y=" & _FormMainBoundY.ToString)
				fs.WriteLine("Width=" & _FormMainBoundW.ToString)
				fs.WriteLine("Height=" & _FormMainBoundH.ToString)
				fs.WriteLine("Base X=" & _FormMainBaseX.ToString)
				fs.WriteLine("Base Y=" & _FormMainBaseY.ToString)

				fs.WriteLine("")
				' Colors are stored as signed ARGB integers, so an opaque color is saved as a
				' negative number.
				fs.WriteLine("Color Border=" & _Col_Border.ToArgb.ToString)
				fs.WriteLine("Color Center=" & _Col_Center.ToArgb.ToString)
				fs.WriteLine("Color Long=" & _Col_Long.ToArgb.ToString)
				fs.WriteLine("Color Short=" & _Col_Short.ToArgb.ToString)
				fs.WriteLine("Color Second=" & _Col_Sec.ToArgb.ToString)

				fs.WriteLine("")
				fs.WriteLine("Color Marker 12H=" & _Col_Mark12.ToArgb.ToString)
				fs.WriteLine("Color Marker 1H=" & _Col_Mark1.ToArgb.ToString)
				fs.WriteLine("Color Marker 3H=" & _Col_Mark3.ToArgb.ToString)
				fs.WriteLine("Color Marker 6H=" & _Col_Mark6.ToArgb.ToString)

				fs.WriteLine("")
				fs.WriteLine("Color Date=" & _Col_Date.ToArgb.ToString)
				fs.WriteLine("Color Time=" & _Col_Time.ToArgb.ToString)
				fs.WriteLine("Color Weather=" & _Col_Weather.ToArgb.ToString)
				fs.WriteLine("Color Shadow=" & _Col_Shadow.ToArgb.ToString)

				fs.WriteLine("")
				fs.WriteLine("Color Hatching Analog Inner=" & _Col_Hat_A_In.ToArgb.ToString)
				fs.WriteLine("Color Hatching Analog Outer=" & _Col_Hat_A_Out.ToArgb.ToString)
				fs.WriteLine("Color Hatching Digital Bottom=" & _Col_Hat_D_Btm.ToArgb.ToString)
				fs.WriteLine("Color Hatching Digital Top=" & _Col_Hat_D_Top.ToArgb.ToString)

				fs.WriteLine("")
				fs.WriteLine("Marker None=" & _RqDotNon.ToString)
				fs.WriteLine("Marker 1H=" & _RqDot1.ToString)
				fs.WriteLine("Marker 3H=" & _RqDot3.ToString)
				fs.WriteLine("Marker 6H=" & _RqDot6.ToString)
				fs.WriteLine("Marker 12H=" & _RqDot12.ToString)

				fs.WriteLine("")
				fs.WriteLine("Display Digital=" & _RqDigital.ToString)
				fs.WriteLine("Display Analog=" & _RqAnalog.ToString)
				fs.WriteLine("Second=" & _RqSecond.ToString)
				fs.WriteLine("Time Only=" & _RqTimeOnly.ToString)

				fs.WriteLine("")
				fs.WriteLine("Hatching=" & _RqHatch.ToString)
				fs.WriteLine("Use Hatch Analog=" & _RqHatchAnalog.ToString)
				fs.WriteLine("Use Hatch Digital=" & _RqHatchDigital.ToString)
				fs.WriteLine("Use Gradation Hatch Analog=" & _RqGradHatch_A.ToString)
				fs.WriteLine("Use Gradation Hatch Digital=" & _RqGradHatch_D.ToString)
				' _HatchStyle is concatenated without ToString and relies on VB's implicit
				' conversion to string.
				fs.WriteLine("Hatch Style=" & _HatchStyle)                 ' <-Boolean to Integer
				fs.WriteLine("Right Edge Lineup=" & _RqREdge.ToString)

				fs.WriteLine("")
				fs.WriteLine("Wareki=" & _RqGen.ToString)       'V.3.0.7
				fs.WriteLine("Wareki JP=" & _RqGenJ.ToString)
				fs.WriteLine("Year4=" & _RqY4.ToString)         'V.3.0.1
				fs.WriteLine("Year2=" & _RqY2.ToString)         'V.3.0.1
				fs.WriteLine("Day of the Week(Date)=" & _RqDoWD.ToString) 'V.3.0.2
				fs.WriteLine("Day of the Week(Time)=" & _RqDoWT.ToString) 'V.3.0.2
				fs.WriteLine("Disp 24Hour=" & _Rq24HD.ToString)

				fs.WriteLine("Number Only=" & _RqNumOnly.ToString)
				fs.WriteLine("Colon DoW Color=" & _RqDotDoW.ToString)
				fs.WriteLine("1Line=" & _Rq1Line.ToString)
				fs.WriteLine("Hibernate=" & _RqHiber.ToString)                'V.3.3.3.3

				fs.WriteLine("")
				fs.WriteLine("Fixed Timer=" & _FixTime.ToString)
				fs.WriteLine("Scale=" & _RqScale.ToString)                        'V.3.2.3
				fs.WriteLine("Confirm Shutdown=" & _RqConf.ToString)              'V.169
				fs.WriteLine("Confirm Time=" & _RqConfTime.ToString)              'V.169
				fs.WriteLine("Shutdown When Sleep Fail=" & _RqFailDown.ToString)  'V.3.3.2.2
				fs.WriteLine("Default Interval=" & _DftIntv.ToString)             'V.3.3.2.3

				fs.WriteLine("")
				fs.WriteLine("Start at Tray=" & _RqTray.ToString)

				fs.WriteLine("")
				fs.WriteLine("Voice=" & _RqVoice.ToString)                    'V.3.3.1.0
				fs.WriteLine("Voice Volume=" & _RqVoiceVol.ToString)          'v.3.3.2.1
				fs.WriteLine("Message Voice=" & _RqMsg_Voice.ToString)        'V.275 Ins
				fs.WriteLine("Voice 24Hour=" & _Rq24HV.ToString)              'V.3.0.1
				fs.WriteLine("Use StartUp Voice=" & _RqStartVoice.ToString)   'V.275/V.3.0.5
				fs.WriteLine("StartUp Voice=" & _StartVoice)                  'V.275/V.3.0.5

				fs.WriteLine("")
				fs.WriteLine("Notice=" & _RqNoticeBell.ToString)              'V.3.1.3.2
				fs.WriteLine("Notice Only 0=" & _RqNotice0.ToString)          'V.3.1.3.3
				fs.WriteLine("Notice Volume=" & _RqNoticeVol.ToString)        'V.3.2.2

				fs.WriteLine("")
				fs.WriteLine("MP3 Volume=" & _RqMP3Vol.ToString)              'V.3.2.8
				fs.WriteLine("MP3 Play Limit=" & _RqPlayLimit.ToString)       'V.3.2.9
				fs.WriteLine("Limit Time=" & _PlayLimit.ToString)             'V.3.2.9
				fs.WriteLine("Random Play=" & _RqRandam.ToString)             'V.3.3.0

				fs.WriteLine("")
				fs.WriteLine("Alarm Volume 1=" & _RqAlarmVol1.ToString)
				fs.WriteLine("Alarm Volume 2=" & _RqAlarmVol2.ToString)
				fs.WriteLine("Alarm Limit Time=" & _AlarmLimit.ToString)

				fs.WriteLine("")
				fs.WriteLine("City=" & _RqCity)
				fs.WriteLine("Use Weather=" & _RqWeather.ToString)
				fs.WriteLine("Weather Start Next Zone=" & _RqWeatherNext.ToString)

				fs.WriteLine("")
				fs.WriteLine("Use Spot=" & _SpotBack.ToString)                'V.3.0.6
				fs.WriteLine("Center Over Spot=" & _RqOvrCnt.ToString)        'V.221Ins
				fs.WriteLine("Use Disable Spot=" & _RqDisSpot.ToString)       'V.3.2.1
				fs.WriteLine("Spot Size=" & _SpotSize.ToString)               'V.3.2.5

				fs.WriteLine("")
				fs.WriteLine("Hold Size=" & _RqSizeHold.ToString)             'V.3.0.9
				fs.WriteLine("Hold Position=" & _RqPosHold.ToString)          'V.3.0.9

				fs.WriteLine("")
				fs.WriteLine("Use Scheduler=" & _RqScd.ToString)
				fs.WriteLine("Scheduler Place=" & _ScdDir)
				fs.WriteLine("Reload Schedule=" & _RqReloadScd.ToString)      'V.3.0.8
				fs.WriteLine("Schedule Over Weather=" & _RqScdOver.ToString)  'V.272 Ins
				fs.WriteLine("Notice Time=" & _RqOverTime.ToString)           'V.103 Insert
				fs.WriteLine("")
				fs.WriteLine("Follow Cursor=" & _RqFollowCursor.ToString)     'V.3.3.2.0
				fs.WriteLine("Follow Delay Time=" & _FollowDelayTime.ToString)'V.3.3.2.0
				fs.WriteLine("")
				fs.WriteLine("Week Start=" & _StartOfWeek.ToString)
				fs.WriteLine("Weekday=" & S_Weekday)
				fs.WriteLine("")
				fs.WriteLine("Calendar Distance X=" & _CalDistX.ToString)
				fs.WriteLine("Calendar Distance Y=" & _CalDistY.ToString)
				fs.WriteLine("Calendar Width=" & _CalW.ToString)              'V.3.0.4
				fs.WriteLine("Calendar Height=" & _CalH.ToString)             'V.3.0.4
				fs.WriteLine("Calendar Start Sunday=" & _RqStartSunday.ToString)
				fs.WriteLine("Calendar Japanese DayOfWeek=" & _RqJPHdr.ToString)
				fs.WriteLine("Tomorrow Scd Read Time=" & _ScdReadTime.ToString)
				fs.WriteLine("Calendar Backcolor Opacity=" & _RqCalOpa.ToString)

				fs.WriteLine("")

				fs.WriteLine("Option Location X=" & _OptLocX.ToString)
				fs.WriteLine("Option Location Y=" & _OptLocY.ToString)
				fs.WriteLine("")
				fs.WriteLine("Use Offset=" & _RqOffset.ToString)
				fs.WriteLine("Offset Time=" & _RqOffsetTime.ToString)
				fs.WriteLine("Debug=" & _DebugMode.ToString)

				fs.WriteLine("")
				' Each font is saved only as its family name, size, bold and italic. Other style
				' flags and the unit are not kept.
				fs.WriteLine("Date Font Name=" & _FontDate.FontFamily.Name)
				fs.WriteLine("Date Font Size=" & _FontDate.Size.ToString) 'V.3.2.2
				fs.WriteLine("Date Font Bold=" & _FontDate.Bold.ToString)
				fs.WriteLine("Date Font Italic=" & _FontDate.Italic.ToString)

				fs.WriteLine("")
				fs.WriteLine("Time Font Name=" & _FontTime.FontFamily.Name)
				fs.WriteLine("Time Font Size=" & _FontTime.Size.ToString) 'V.3.2.2
				fs.WriteLine("Time Font Bold=" & _FontTime.Bold.ToString)
				fs.WriteLine("Time Font Italic=" & _FontTime.Italic.ToString)

				fs.WriteLine("")
				fs.WriteLine("Weather Font Name=" & _FontWeather.FontFamily.Name)
				fs.WriteLine("Weather Font Size=" & _FontWeather.Size.ToString)   'V.3.2.2
				fs.WriteLine("Weather Font Bold=" & _FontWeather.Bold.ToString)
				fs.WriteLine("Weather Font Italic=" & _FontWeather.Italic.ToString)

				fs.WriteLine("")
				fs.WriteLine("Use Schedule Message Marquee=" & _RqMsg_Scd_Full.ToString)                  'V.3.2.6
				fs.WriteLine("Schedule Message Speed=" & _RqMsg_Scd_Full_Speed.ToString)                  'V.3.2.6
				fs.WriteLine("Schedule Message Disply Time=" & _RqDispTime_Scd.ToString)                  'V.3.2.6
				fs.WriteLine("Schedule Message Font Name=" & _FontMsg_Scd.FontFamily.Name)                'V.3.2.6
				fs.WriteLine("Schedule Message Font Size=" & _FontMsg_Scd.Size.ToString)                  'V.3.2.6
				fs.WriteLine("Schedule Message Font Bold=" & _FontMsg_Scd.Bold.ToString)
				fs.WriteLine("Schedule Message Font Italic=" & _FontMsg_Scd.Italic.ToString)
				fs.WriteLine("Use Schedule Message Gradation Color=" & _RqGradMsgScd.ToString)            'V.3.2.8
				fs.WriteLine("Schedule Message Font Color1=" & _Col_Message_Scd1.ToArgb.ToString)         'V.3.2.8
				fs.WriteLine("Schedule Message Font Color2=" & _Col_Message_Scd2.ToArgb.ToString)         'V.3.2.8

				fs.WriteLine("")
				fs.WriteLine("Use Timer Message Marquee=" & _RqMsg_Timer_Full.ToString)                   'V.3.2.6
				fs.WriteLine("Timer Message Speed=" & _RqMsg_Timer_Full_Speed.ToString)                   'V.3.2.6
				fs.WriteLine("Timer Message Disply Time=" & _RqDispTime_Timer.ToString)                   'V.3.2.6
				fs.WriteLine("Timer Message Font Name=" & _FontMsg_Timer.FontFamily.Name)                 'V.3.2.6
				fs.WriteLine("Timer Message Font Size=" & _FontMsg_Timer.Size.ToString)                   'V.3.2.6
				fs.WriteLine("Timer Message Font Bold=" & _FontMsg_Timer.Bold.ToString)
				fs.WriteLine("Timer Message Font Italic=" & _FontMsg_Timer.Italic.ToString)
				fs.WriteLine("Use Timer Message Gradation Color=" & _RqGradMsgTimer.ToString)             'V.3.2.8
				fs.WriteLine("Timer Message Font Color1=" & _Col_Message_Timer1.ToArgb.ToString)          'V.3.2.8
				fs.WriteLine("Timer Message Font Color2=" & _Col_Message_Timer2.ToArgb.ToString)          'V.3.2.8

				fs.WriteLine("")

				' Builds ":" and then appends ":X,Y" for each of the five _PosMod entries (0 to
				' 4), so _PosMod needs at least five elements. For example, (0,0) and (5,-2) give
				' "::0,0:5,-2". The Replace below removes the leading "::", which leaves
				' "0,0:5,-2".
				Dim ChgPos As String = ":"                          'V.140
				For Cnt2 As Integer = 0 To 4
					ChgPos &= ":" & _PosMod(Cnt2).X.ToString & "," & _PosMod(Cnt2).Y.ToString
				Next
				ChgPos = ChgPos.Replace("::", "")
				fs.WriteLine("Text Position Modify=" & ChgPos)

			End Using

		Catch ex As Exception
			' Failures are only logged, so the caller cannot tell whether the save succeeded.
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>
	''' Runs as a BackgroundWorker's DoWork and never returns normally. Each pass waits for a client
	''' on _hPipe, reads one message, announces the time, and then disconnects. The loop ends only
	''' when an exception escapes, and that exception is logged.
	''' </summary>
	Public Sub _BGW_Pipe_DoWork(ByVal sender As Object, _
				ByVal e As System.ComponentModel.DoWorkEventArgs)
		Try
			Dim SzRead As Integer = SWP_NOSENDCHANGING
			' Buff(1024) declares 1025 bytes, because VB array bounds are inclusive.
			Dim Buff(1024) As Byte
			Dim Str As String
			Do While True
				' Blocks until a client connects to the pipe. This is why the method must run on a
				' worker thread and not the UI thread.
				ConnectNamedPipe(_hPipe, 0)
				ReadFile(_hPipe, Buff, Buff.Length, SzRead, 0)
				' Shrinks the buffer to the bytes actually read, so the decode below sees only the
				' message.
				ReDim Preserve Buff(SzRead - 1)
				Str = Encoding.GetEncoding(932).GetString(Buff)
				' _NIClk is set before every pipe-triggered announcement. _TalkTime is called with
				' False in both branches.
				_NIClk = True
				If _RqOffset Then
					' With the offset on, the announced time is shifted by _RqOffsetTime minutes.
					' For example, an offset of 2 at 10:58 announces 11:00.
					_TalkTime(Now.AddMinutes(_RqOffsetTime), False)
				Else
					_TalkTime(Now, False)
				End If
				' Disconnecting frees the same pipe handle, so the next ConnectNamedPipe can
				' accept a new client.
				DisconnectNamedPipe(_hPipe)
			Loop

		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>
	''' Does nothing when weather is off or no city URL is set. Otherwise it returns at once and
	''' leaves the download and parsing to a new thread.
	''' </summary>
	Public Sub _Get_Weather()

		Try
			' _RqCity holds the full page address that _Get_Weather_Sub downloads.
			If Not _RqWeather OrElse _RqCity = "" Then Exit Sub
			Dim WeatherThread As New Thread(AddressOf _Get_Weather_Sub)
			WeatherThread.SetApartmentState(ApartmentState.STA) 'V.3.3.2.2
			WeatherThread.Start()
		Catch ex As Exception
			_LogOut(ex)
		End Try

	End Sub

	''' <summary>
	''' Downloads the page at _RqCity and walks its HTML by string search. It reads today's columns
	''' from the first listed hour onward, then tomorrow's eight columns, and builds a three-slot
	''' summary line that it passes to _MS4. Slots are three-hour periods: index = hour / 3 for
	''' today, and 8 to 15 for tomorrow. Any early exit or exception leaves _WeatherValid False.
	''' </summary>
	Public Sub _Get_Weather_Sub()
		Dim StartHour As Integer
		' The busy flag keeps a second fetch from starting while one is running, and the
		' running fetch keeps its flag and forecast.
		If _WeatherBusy Then Exit Sub
		Try
			' Cleared first, so a failed or abandoned parse never leaves a previous forecast
			' marked as valid.
			_WeatherValid = False
			If _RqCity = "" Then Exit Sub
			_WeatherBusy = True
			Dim Web As String, Index As Integer , Index2 As Integer , Index3 As Integer
			Dim Idx As Integer 'V.3.1.0.1

			Dim AccessURL As String  'V.3.3.2.6
			' Adds TLS 1.2 to the protocols already enabled, without removing any of them.
			ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls12
			Using WebCli As New WebClient	 'V.3.0.2
				WebCli.Encoding = Encoding.GetEncoding("utf-8")
				Web = WebCli.DownloadString(_RqCity)
			End Using
			' Pages without the three-hourly table are ignored, and _WeatherValid stays False.
			If Not Web.Contains("3時間毎") Then Exit Sub
			'Tokyo Itinomiya
			Index = Web.IndexOf("<ul class=""weather_address_box"">")  'V.3.1.0 
			' Takes the first cell of the time row. That cell is today's earliest remaining hour,
			' for example 9 when the morning has passed.
			Index2 = Web.IndexOf("<th>時間</th>", Index)  'V.3.1.0
			Index2 = Web.IndexOf("<td>", Index2)
			Index3 = Web.IndexOf("</td>", Index2)
			AccessURL = Web.Substring(Index2 + 4, Index3 - (Index2 + 4))
			' Strips the 19-character <span class="past"> prefix and the 7-character </span>
			' suffix. For example, <span class="past">9</span> becomes "9".
			If AccessURL.Contains("<span class=""past"">") Then AccessURL = AccessURL.Substring(19)
			If AccessURL.Contains("</span>") Then AccessURL = AccessURL.Substring(0, AccessURL.Length - 7)
			' A non-numeric cell leaves StartHour at 0, which maps to Idx 0.
			If IsNumeric(AccessURL) Then StartHour = CInt(AccessURL)
			' Converts the starting hour to a slot index (hour / 3). For example, 15 gives Idx 5,
			' so slots 5 to 7 are filled for today. Any hour that is not a multiple of 3 between 0
			' and 21 aborts the fetch.
			Select Case StartHour
				Case 0
					Idx = 0
				Case 3
					Idx = 1
				Case 6
					Idx = 2
				Case 9
					Idx = 3
				Case 12
					Idx = 4
				Case 15
					Idx = 5
				Case 18
					Idx = 6
				Case 21
					Idx = 7
				Case Else
					Exit Sub
			End Select
			'Weather Icon
			Index2 = Web.IndexOf("<th>天気</th>", Index2)
			' Each pass finds the next icon's alt text, and searching continues from the end of
			' the previous match. The test order decides mixed text: snow, sleet or hail wins over
			' rain, rain wins over cloud, and cloud wins over sun. For example, an alt text
			' containing both 曇 and 雨 gives ☂. Unknown text gives a full-width space.
			For Cnt As Integer = Idx To 7
				Index2 = Web.IndexOf(".svg"" alt=""", Index2)
				Index3 = Web.IndexOf(""" width=""36", Index2)
				AccessURL = Web.Substring(Index2 + WM_SETREDRAW, Index3 - Index2 - WM_SETREDRAW)
				Index2 = Index3
				If AccessURL.Contains("みぞれ") OrElse AccessURL.Contains("あられ") OrElse AccessURL.Contains("雹") OrElse AccessURL.Contains("雪") Then
					_Weath(Cnt) = "❄"
				ElseIf AccessURL.Contains("雨") Then
					_Weath(Cnt) = "☂"
				ElseIf AccessURL.Contains("曇") Then
					_Weath(Cnt) = "☁"
				ElseIf AccessURL.Contains("晴") Then
					_Weath(Cnt) = "☀"
				Else
					_Weath(Cnt) = "　"
				End If
			Next
			'Temperature
			Index2 = Web.IndexOf("<th>気温</th>")
			' This temperature search starts from the top of the page and not from Index2, so it
			' uses the first temperature row on the page.
			For cnt As Integer = Idx To 7
				Index2 = Web.IndexOf("<td>", Index2)
				Index3 = Web.IndexOf("℃", Index2)
				' The length, Index3 - Index2 - 3, includes the ℃ sign. For example, with <td> at
				' 100 and ℃ at 106, the start is 104 and the length is 3, which gives "12℃".
				AccessURL = Web.Substring(Index2 + 4, Index3 - (Index2 + 3))
				' Cells for past hours start with a span, and the 19-character cut removes its
				' prefix.
				If AccessURL.Contains("class=""past"">") Then AccessURL = AccessURL.Substring(19)
				Index2 = Index3
				_Temp(cnt) = AccessURL
			Next
			'Tommorrow
			If Now.Hour < 3 Then
				' Before 03:00, tomorrow's columns are written over slots 0 to 7. Otherwise they
				' go to slots 8 to 15, so _Weath and _Temp need at least 16 elements.
				Idx = 0
			Else
				Idx = 8
			End If
			'Weather Icon
			Index = Web.IndexOf("<h3>明日", Index2)
			' Tomorrow's table is located by its heading, searched from after today's last
			' temperature cell.
			Index2 = Web.IndexOf("<th>天気</th>", Index) 'V.3.1.0
			' Same icon and temperature parsing as for today, but for all eight columns of
			' tomorrow.
			For Cnt As Integer = Idx To Idx + 7         'V.3.1.0
				Index2 = Web.IndexOf(".svg"" alt=""", Index2)
				Index3 = Web.IndexOf(""" width=""36", Index2)
				AccessURL = Web.Substring(Index2 + WM_SETREDRAW, Index3 - Index2 - WM_SETREDRAW)
				Index2 = Index3
				If AccessURL.Contains("みぞれ") OrElse AccessURL.Contains("あられ") OrElse AccessURL.Contains("雹") OrElse AccessURL.Contains("雪") Then
					_Weath(Cnt) = "❄"
				ElseIf AccessURL.Contains("雨") Then
					_Weath(Cnt) = "☂"
				ElseIf AccessURL.Contains("曇") Then
					_Weath(Cnt) = "☁"
				ElseIf AccessURL.Contains("晴") Then
					_Weath(Cnt) = "☀"
				Else
					_Weath(Cnt) = "　"
				End If
			Next
			'Temperature
			Index2 = Web.IndexOf("<th>気温</th>", Index2)
			For cnt As Integer = Idx To Idx + 7         'V.3.1.0
				Index2 = Web.IndexOf("<td>", Index2)
				Index3 = Web.IndexOf("℃", Index2)
				AccessURL = Web.Substring(Index2 + 4, Index3 - (Index2 + 3))
				Index2 = Index3
				_Temp(cnt) = AccessURL
			Next
			' Reached only when both days were parsed without an exception.
			_WeatherValid = True
			Dim CurPen As New Pen(Color.Black, 6)
			Dim myBrush As System.Drawing.Brush = New SolidBrush(Color.Black)
			Dim RunLine As String = ""
			' Builds three "icon temperature " entries starting at the slot for _NowMod's hour.
			' For example, at hour 10 the slots are 3, 4 and 5, or 4, 5 and 6 when _RqWeatherNext
			' moves the start one period later. With that flag on at 21:00 or later, the slots are
			' 8, 9 and 10, which hold tomorrow's columns.
			For cnt As Integer = 0 To 2
				If _RqWeatherNext Then
					Select Case _NowMod.Hour
						Case Is < 3
							RunLine &= _Weath(1 + cnt)
							RunLine &= _Temp(1 + cnt)
							RunLine &= " "
						Case Is < 6
							RunLine &= _Weath(2 + cnt)
							RunLine &= _Temp(2 + cnt)
							RunLine &= " "
						Case Is < 9
							RunLine &= _Weath(3 + cnt)
							RunLine &= _Temp(3 + cnt)
							RunLine &= " "
						Case Is < 12
							RunLine &= _Weath(4 + cnt)
							RunLine &= _Temp(4 + cnt)
							RunLine &= " "
						Case Is < 15
							RunLine &= _Weath(5 + cnt)
							RunLine &= _Temp(5 + cnt)
							RunLine &= " "
						Case Is < 18
							RunLine &= _Weath(6 + cnt)
							RunLine &= _Temp(6 + cnt)
							RunLine &= " "
						Case Is < 21
							RunLine &= _Weath(7 + cnt)
							RunLine &= _Temp(7 + cnt)
							RunLine &= " "
						Case Else
							RunLine &= _Weath(8 + cnt)
							RunLine &= _Temp(8 + cnt)
							RunLine &= " "
					End Select
				Else
					Select Case _NowMod.Hour
						Case Is < 3
							RunLine &= _Weath(0 + cnt)
							RunLine &= _Temp(0 + cnt)
							RunLine &= " "
						Case Is < 6
							RunLine &= _Weath(1 + cnt)
							RunLine &= _Temp(1 + cnt)
							RunLine &= " "
						Case Is < 9
							RunLine &= _Weath(2 + cnt)
							RunLine &= _Temp(2 + cnt)
							RunLine &= " "
						Case Is < 12
							RunLine &= _Weath(3 + cnt)
							RunLine &= _Temp(3 + cnt)
							RunLine &= " "
						Case Is < 15
							RunLine &= _Weath(4 + cnt)
							RunLine &= _Temp(4 + cnt)
							RunLine &= " "
						Case Is < 18
							RunLine &= _Weath(5 + cnt)
							RunLine &= _Temp(5 + cnt)
							RunLine &= " "
						Case Is < 21
							RunLine &= _Weath(6 + cnt)
							RunLine &= _Temp(6 + cnt)
							RunLine &= " "
						Case Else
							RunLine &= _Weath(7 + cnt)
							RunLine &= _Temp(7 + cnt)
							RunLine &= " "
					End Select
				End If
			Next
			' _MS4 draws onto a temporary 2000 x 1000 bitmap with width 2000. The bitmap and
			' graphics are disposed as soon as it returns, so nothing drawn here is kept by this
			' method.
			Using MyBmp As New Bitmap(2000, 1000)
				Using MyG As Graphics = Graphics.FromImage(MyBmp)
					_MS4(MyG, CurPen, myBrush, 2000, RunLine)
				End Using
			End Using
			CurPen.Dispose()
			myBrush.Dispose()
		Catch ex As Exception
			_LogOut(ex)
		Finally
			' Always released, including on early exits and exceptions, so a later call can start
			' a new fetch.
			_WeatherBusy = False

		End Try
	End Sub

End Module
