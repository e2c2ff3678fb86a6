Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO
Imports System.Threading

''' <summary>
''' The globals, Windows functions and start-up routines that the other pieces use and no piece
''' declares.
''' </summary>
Partial Public Module Module1

	' フォーム
	Public _FormMain As FormMain, _FormCal As FormCal, _FormScd As FormScd, _FormMemo As FormMemo
	Public _FormDropItem As FormDropItem, _FormMsgDialog As FormMsgDialog, _FormShutDown As FormShutDown
	Public _FormStopW As FormStopW, _FormPicSel As FormPicSel, _FormPic As FormPic
	Public _VerStr As String                                ' タイトル

	' DB
	Public _DBStr As String = ""                            ' 接続文字列
	''' <summary>
	''' Folder that _Find_DB searches for the OzScheduler database files; _Read_Ini loads it from
	''' the Scheduler Place key.
	''' </summary>
	Public _ScdDir As String = ""                           ' 予定データの場所
	''' <summary>
	''' While this is False, _Find_DB skips the search and leaves _DBVer at 0.
	''' </summary>
	Public _RqScd As Boolean
	Public _Memo As New List(Of _MemoStrct), _MemoCnt As Integer, _WkStrct_Memo As _MemoStrct
	Public _UseMemoList As New List(Of String), _DftMemoList As New List(Of String)
	Public _ItemDict As New Dictionary(Of Integer, String)
	Public _IsDirty As Boolean, _DtyChkTim As Date = Now
	Public _IsDirtyScd As Boolean, _InScdEdit As Boolean, _InMemoEdit As Boolean
	Public _RstSelD As Boolean, _SelDateBak As Date, _Requester As Date, _PrvMon As Integer, _DayPreview As Boolean

	' 画像
	Public _Shell As New IWshRuntimeLibrary.WshShell
	Public _ExtList As New List(Of String)({".jpg", ".jpeg", ".png", ".bmp", ".gif"})
	Public _SPIExtList As New List(Of String)
	''' <summary>
	''' FormPic's arrow buttons move _SelImgIdx by one and then call _PreView(False).
	''' </summary>
	Public _ImgList As New List(Of String), _ImgCnt As Integer, _SelImgIdx As Integer, _SelImg As String = ""
	Public _PVPoint As Point

	' ディスプレイ・位置
	Public _DispRectList As New List(Of Rectangle), _DispNum As Integer, _IsMultiDisp As Boolean, _CurDispPos As Integer
	Public _FormMainBoundX%, _FormMainBoundY%, _FormMainBoundW%, _FormMainBoundH%
	Public _FormMainBaseX%, _FormMainBaseY%, _FormMainClientSizeW%, _FormMainClientSizeH%
	Public _CheckRect As Rectangle, _CnterRect As Rectangle, _CalRect As Rectangle
	Public _CalDistX%, _CalDistY%, _CalW%, _CalH%, _OptLocX%, _OptLocY%
	Public _Inzed As Boolean, _InResize As Boolean
	Public _SubFormCnt As Integer, _SubFormVisible As Boolean, _IsMainVisible As Boolean

	' スポット・移動
	Public _RqSpot As Boolean, _SpotBack As Boolean, _RqDisSpot As Boolean, _RqOvrCnt As Boolean, _SpotSize As Integer
	Public _SpotPoint As Point, _PrvSpotPoint As Point, _PrvPoint As Point
	Public _ReadyMove As Boolean, _EnableTranslate As Boolean, _TTransRun As Boolean
	Public _RqPosHold As Boolean, _RqSizeHold As Boolean, _RqFollowCursor As Boolean, _FollowDelayTime As Integer, _TDelayRun As Boolean
	Public _NI_Icon As Icon, _NI_IconL As Icon, _NI_IconR As Icon

	' タイマー
	Public _QTimer As New Queue(Of String), _LockTimer As New Object
	Public _TBaseRun As Boolean, _THookRun As Boolean, _TScdOvrRun As Boolean
	Public _TAlarmInt As Long, _TDelayInt As Long, _THookInt As Long, _TScdOvrInt As Long, _TIncVolInt As Long
	Public _LockDown As New Object, _QDown As New Queue(Of Integer)
	Public _LockLog As New Object, _QLog As New Queue(Of String)
	''' <summary>
	''' _Dsp replaces and draws into _BMP only inside SyncLock _LockBMP, and _MS4 swaps _BMP_Weather
	''' under the same lock. Code on other threads that reads these pictures needs that lock too, or
	''' it can see a half-rebuilt picture.
	''' </summary>
	Public _LockBMP As New Object, _BMP As Bitmap
	Public _LockSleep1 As New Object, _LockSleep2 As New Object

	' オーバー表示・メッセージ・天気
	Public _OverMsg As String = "", _OverRect As Rectangle, _BMP_Over As Bitmap, _BMP_Merge_Over As Bitmap, _BMP_Merge As Bitmap
	Public _FontWeather As Font, _FontMsg_Scd As Font, _FontMsg_Timer As Font
	Public _Col_Message_Scd1 As Color, _Col_Message_Scd2 As Color, _Col_Message_Timer1 As Color, _Col_Message_Timer2 As Color
	Public _RqGradMsgScd As Boolean, _RqGradMsgTimer As Boolean, _RqMsg_Scd_Full As Boolean, _RqMsg_Timer_Full As Boolean
	Public _RqMsg_Scd_Full_Speed%, _RqMsg_Timer_Full_Speed%, _RqDispTime_Scd%, _RqDispTime_Timer%
	Public _FmMqRdy As Boolean
	''' <summary>
	''' Each array holds 16 entries, indices 0 to 15.
	''' </summary>
	Public _Weath(15) As String, _Temp(15) As String
	Public _WeatherBusy As Boolean, _RqCity As String = "", _RqWeatherNext As Boolean

	' 音・音声
	Public _NoticeReady As Boolean, _RqReset As Boolean, _TalkTimeData As Date
	Public _OrgVolR%, _OrgVolL%
	Public _RqVoice As Boolean, _RqMsg_Voice As Boolean, _RqStartVoice As Boolean, _RqNoticeBell As Boolean, _RqNotice0 As Boolean
	Public _RqPlayLimit As Boolean, _RqNoticeVol%, _RqMP3Vol%, _RqAlarmVol2%, _AlarmLimit%, _PlayLimit%
	Public _StartVoice As String = "", _PrvTalkTxt As String = "", _VoiceData As String = ""
	''' <summary>
	''' _Info queues speech only while both _AllowVoice and _RqMsg_Voice are True.
	''' </summary>
	Public _AllowVoice As Boolean = True, _LimitTimeAll As Date

	' シャットダウン・スリープ
	Public _ShutDownMode As Integer, _RqConf As Boolean, _RqConfTime As Integer
	Public _RqHiber As Boolean, _RqFailDown As Boolean, _RqReboot As Boolean
	Public _HTimer As IntPtr, _ResumeTime As Date
	Public _ForceResume As Boolean, _InSleepWaiting As Boolean, _SleepRdy As Boolean, _SleepFail As Boolean

	' その他の設定
	Public _FixTime As Integer, _RqTray As Boolean, _RqReloadScd As Boolean, _RqScdOver As Boolean, _RqOverTime As Integer
	Public _RqStartSunday As Boolean, _RqJPHdr As Boolean, _ScdReadTime As Integer, _RqCalOpa As Integer, _RqDot12 As Boolean
	''' <summary>
	''' _Read_Ini fills _WeekdayList with day numbers 0 to 6, in the Sunday-to-Saturday order of
	''' FormOpt's weekday check boxes, unless the file's Weekday key lists other numbers.
	''' </summary>
	Public _WeekdayList As New List(Of Integer), _StartOfWeek As Integer
	Public _hPipe As IntPtr
	Public _BMP_Weather As Bitmap                           ' 天気行
	Public _ScdSetList As New List(Of _ScdSet)               ' 今日の予定の動作

	' Windows API (ここでは呼出し時に失敗し、呼出し側の Try で記録される)
	Public Const SWP_NOSENDCHANGING As Integer = &H400
	Public Enum pos As Integer
		HWND_TOPMOST = -1
	End Enum
	Public Declare Auto Function SetWindowPos Lib "user32" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Boolean
	Public Declare Auto Function SendMessage Lib "user32" (ByVal hWnd As HandleRef, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
	''' <summary>
	''' _Notice_Work passes FormMain's handle as hwndCallback together with the notify flag, so MCI
	''' posts its completion message to that window.
	''' </summary>
	Public Declare Auto Function mciSendString Lib "winmm" (ByVal lpszCommand As String, ByVal lpszReturnString As String, ByVal cchReturn As Integer, ByVal hwndCallback As Integer) As Integer
	''' <summary>
	''' The volume value packs the left channel into the low 16 bits and the right channel into the
	''' high 16 bits.
	''' </summary>
	Public Declare Function waveOutGetVolume Lib "winmm" (ByVal uDeviceID As Integer, ByRef lpdwVolume As Long) As Integer
	Public Declare Function waveOutSetVolume Lib "winmm" (ByVal uDeviceID As Integer, ByVal dwVolume As Long) As Integer
	Public Declare Auto Function CreateWaitableTimer Lib "kernel32" (ByVal lpTimerAttributes As IntPtr, ByVal bManualReset As Boolean, ByVal lpTimerName As String) As IntPtr
	''' <summary>
	''' pDueTime is in 100-nanosecond units: negative for a time relative to now, positive for an
	''' absolute file time. fResume True lets the timer wake the machine from sleep.
	''' </summary>
	Public Declare Function SetWaitableTimer Lib "kernel32" (ByVal hTimer As IntPtr, ByRef pDueTime As Long, ByVal lPeriod As Integer, ByVal pfnCompletionRoutine As IntPtr, ByVal lpArgToCompletionRoutine As IntPtr, ByVal fResume As Boolean) As Boolean
	Public Declare Function CancelWaitableTimer Lib "kernel32" (ByVal hTimer As IntPtr) As Boolean
	Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As IntPtr) As Boolean
	Public Declare Function WaitForSingleObject Lib "kernel32" (ByVal hHandle As IntPtr, ByVal dwMilliseconds As Integer) As Integer
	Public Declare Function SetThreadExecutionState Lib "kernel32" (ByVal esFlags As EXECUTION_STATE) As EXECUTION_STATE
	Public Declare Auto Function CreateNamedPipe Lib "kernel32" (ByVal lpName As String, ByVal dwOpenMode As Integer, ByVal dwPipeMode As Integer, ByVal nMaxInstances As Integer, ByVal nOutBufferSize As Integer, ByVal nInBufferSize As Integer, ByVal nDefaultTimeOut As Integer, ByVal lpSecurityAttributes As IntPtr) As IntPtr
	Public Declare Function ConnectNamedPipe Lib "kernel32" (ByVal hNamedPipe As IntPtr, ByVal lpOverlapped As Integer) As Boolean
	Public Declare Function ReadFile Lib "kernel32" (ByVal hFile As IntPtr, ByVal lpBuffer() As Byte, ByVal nNumberOfBytesToRead As Integer, ByRef lpNumberOfBytesRead As Integer, ByVal lpOverlapped As Integer) As Boolean
	Public Declare Function DisconnectNamedPipe Lib "kernel32" (ByVal hNamedPipe As IntPtr) As Boolean

	''' <summary>
	''' Reads LorriVan.txt as _Write_Ini writes it. A missing file or key keeps the value that
	''' FormOpt's designer shows, so _FormOpt must exist first.
	''' </summary>
	Public Sub _Read_Ini()
		' Maps each key to its raw value. A line counts only when its first = comes after position
		' 0. The key is the text before that =, and the value is everything after it, so values
		' may contain =. Nothing is trimmed: "X = 5" gives the key "X ", which no lookup matches.
		' A repeated key keeps its last value.
		Dim _Ini As New Dictionary(Of String, String)
		Try
			If File.Exists(_MyPath & "\LorriVan.txt") Then
				' The file is decoded with code page 932. The writer has to use the same code page
				' for non-ASCII text, such as City or StartUp Voice, to read back unchanged.
				For Each _Line As String In File.ReadAllLines(_MyPath & "\LorriVan.txt", Encoding.GetEncoding(932))
					If _Line.IndexOf("=") > 0 Then _Ini(_Line.Substring(0, _Line.IndexOf("="))) = _Line.Substring(_Line.IndexOf("=") + 1)
				Next
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try

		' Defaults come from the current state of FormOpt's controls. _FormMain and _FormCal are
		' read too, so all three forms must be created before this runs.
		With _FormOpt
			_FormMainBoundX = _IniVal(_Ini, "X", _FormMain.Left)
			_FormMainBoundY = _IniVal(_Ini, "Y", _FormMain.Top)
			_FormMainBoundW = _IniVal(_Ini, "Width", _FormMain.Width)
			_FormMainBoundH = _IniVal(_Ini, "Height", _FormMain.Height)
			' Base X and Base Y default to the X and Y just read, so a file with X but no Base X
			' sets the base to that same X.
			_FormMainBaseX = _IniVal(_Ini, "Base X", _FormMainBoundX)
			_FormMainBaseY = _IniVal(_Ini, "Base Y", _FormMainBoundY)

			' Colours are stored as signed ARGB integers from Color.ToArgb: opaque black is
			' -16777216 and opaque white is -1.
			_Col_Border = _IniCol(_Ini, "Color Border", ._B_Col_Border.BackColor)
			_Col_Center = _IniCol(_Ini, "Color Center", ._B_Col_Center.BackColor)
			_Col_Long = _IniCol(_Ini, "Color Long", ._B_Col_Long.BackColor)
			_Col_Short = _IniCol(_Ini, "Color Short", ._B_Col_Short.BackColor)
			_Col_Sec = _IniCol(_Ini, "Color Second", ._B_Col_Sec.BackColor)
			_Col_Mark12 = _IniCol(_Ini, "Color Marker 12H", ._B_Col_Mark12.BackColor)
			_Col_Mark1 = _IniCol(_Ini, "Color Marker 1H", ._B_Col_Mark1.BackColor)
			_Col_Mark3 = _IniCol(_Ini, "Color Marker 3H", ._B_Col_Mark3.BackColor)
			_Col_Mark6 = _IniCol(_Ini, "Color Marker 6H", ._B_Col_Mark6.BackColor)
			_Col_Date = _IniCol(_Ini, "Color Date", ._B_Col_Date.BackColor)
			_Col_Time = _IniCol(_Ini, "Color Time", ._B_Col_Time.BackColor)
			_Col_Weather = _IniCol(_Ini, "Color Weather", ._B_Col_Weather.BackColor)
			_Col_Shadow = _IniCol(_Ini, "Color Shadow", ._B_Col_Shadow.BackColor)
			_Col_Hat_A_In = _IniCol(_Ini, "Color Hatching Analog Inner", ._B_Col_Hatch_A_In.BackColor)
			_Col_Hat_A_Out = _IniCol(_Ini, "Color Hatching Analog Outer", ._B_Col_Hatch_A_Out.BackColor)
			_Col_Hat_D_Btm = _IniCol(_Ini, "Color Hatching Digital Bottom", ._B_Col_Hatch_D_Btm.BackColor)
			_Col_Hat_D_Top = _IniCol(_Ini, "Color Hatching Digital Top", ._B_Col_Hatch_D_Top.BackColor)

			' Booleans parse through Convert.ChangeType, which accepts True or False in any letter
			' case. A value such as 1 throws, is logged, and the control's state is kept.
			_RqDotNon = _IniVal(_Ini, "Marker None", ._RB_None.Checked)
			_RqDot1 = _IniVal(_Ini, "Marker 1H", ._RB_1H.Checked)
			_RqDot3 = _IniVal(_Ini, "Marker 3H", ._RB_3H.Checked)
			_RqDot6 = _IniVal(_Ini, "Marker 6H", ._RB_6H.Checked)
			_RqDot12 = _IniVal(_Ini, "Marker 12H", ._RB_12H.Checked)
			_RqDigital = _IniVal(_Ini, "Display Digital", ._ChkB_Digital.Checked)
			_RqAnalog = _IniVal(_Ini, "Display Analog", ._ChkB_Analog.Checked)
			_RqSecond = _IniVal(_Ini, "Second", ._ChkB_Second.Checked)
			_RqTimeOnly = _IniVal(_Ini, "Time Only", ._ChkB_TimeOnly.Checked)
			_RqHatch = _IniVal(_Ini, "Hatching", ._ChkB_Hatch.Checked)
			_RqHatchAnalog = _IniVal(_Ini, "Use Hatch Analog", ._ChkB_Hatch_A.Checked)
			_RqHatchDigital = _IniVal(_Ini, "Use Hatch Digital", ._ChkB_Hatch_D.Checked)
			_RqGradHatch_A = _IniVal(_Ini, "Use Gradation Hatch Analog", ._ChkB_GradHatch_A.Checked)
			_RqGradHatch_D = _IniVal(_Ini, "Use Gradation Hatch Digital", ._ChkB_GradHatch_D.Checked)
			_HatchStyle = _IniVal(_Ini, "Hatch Style", ._CbBx_Hatch.Text)
			_RqREdge = _IniVal(_Ini, "Right Edge Lineup", ._ChkB_REdge.Checked)
			_RqGen = _IniVal(_Ini, "Wareki", ._ChkB_Gen.Checked)
			_RqGenJ = _IniVal(_Ini, "Wareki JP", ._ChkB_GenJ.Checked)
			_RqY4 = _IniVal(_Ini, "Year4", ._ChkB_Y4.Checked)
			_RqY2 = _IniVal(_Ini, "Year2", ._ChkB_Y2.Checked)
			_RqDoWD = _IniVal(_Ini, "Day of the Week(Date)", ._ChkB_Disp_DoW_Date.Checked)
			_RqDoWT = _IniVal(_Ini, "Day of the Week(Time)", ._ChkB_Disp_DoW_Time.Checked)
			_Rq24HD = _IniVal(_Ini, "Disp 24Hour", ._ChkB_H24D.Checked)
			_RqNumOnly = _IniVal(_Ini, "Number Only", ._ChkB_NumOnly.Checked)
			_RqDotDoW = _IniVal(_Ini, "Colon DoW Color", ._ChkB_DotDoW.Checked)
			_Rq1Line = _IniVal(_Ini, "1Line", ._ChkB_1Line.Checked)
			_RqHiber = _IniVal(_Ini, "Hibernate", ._ChkB_Hiber.Checked)

			' T in _IniVal is inferred from the default, so the CInt and CSng casts decide the
			' parse type. Without CInt, the up-down's Decimal Value would make the text parse as
			' Decimal.
			_FixTime = _IniVal(_Ini, "Fixed Timer", CInt(._UD_Fix_Timer.Value))
			' Scale is stored as a factor: the track bar at 100 gives 1.0, and a file value of
			' 1.25 enlarges the clock by a quarter.
			_RqScale = _IniVal(_Ini, "Scale", CSng(._TrB_Scale.Value / 100))
			_RqConf = _IniVal(_Ini, "Confirm Shutdown", ._ChkB_Conf.Checked)
			_RqConfTime = _IniVal(_Ini, "Confirm Time", CInt(._UD_ConfTime.Value))
			_RqFailDown = _IniVal(_Ini, "Shutdown When Sleep Fail", ._ChkB_DownOnFail.Checked)
			_DftIntv = _IniVal(_Ini, "Default Interval", CInt(._UD_Dft_Intv.Value))
			_RqTray = _IniVal(_Ini, "Start at Tray", ._ChkB_Tray.Checked)

			_RqVoice = _IniVal(_Ini, "Voice", ._ChkB_Voice.Checked)
			_RqVoiceVol = _IniVal(_Ini, "Voice Volume", ._HSB_Voice.Value)
			_RqMsg_Voice = _IniVal(_Ini, "Message Voice", ._ChkB_Message_Voice.Checked)
			_Rq24HV = _IniVal(_Ini, "Voice 24Hour", ._ChkB_H24V.Checked)
			_RqStartVoice = _IniVal(_Ini, "Use StartUp Voice", ._ChkB_Start_Voice.Checked)
			_StartVoice = _IniVal(_Ini, "StartUp Voice", ._TB_Start_Voice.Text)
			_RqNoticeBell = _IniVal(_Ini, "Notice", ._ChkB_Notice.Checked)
			_RqNotice0 = _IniVal(_Ini, "Notice Only 0", ._ChkB_Notice_At0.Checked)
			_RqNoticeVol = _IniVal(_Ini, "Notice Volume", ._HSB_Notice.Value)
			_RqMP3Vol = _IniVal(_Ini, "MP3 Volume", ._HSB_MP3.Value)
			_RqPlayLimit = _IniVal(_Ini, "MP3 Play Limit", ._ChkB_Limit.Checked)
			_PlayLimit = _IniVal(_Ini, "Limit Time", CInt(._UD_Max_Play.Value))
			_RqRandam = _IniVal(_Ini, "Random Play", ._ChkB_Rand_Play.Checked)
			_RqAlarmVol1 = _IniVal(_Ini, "Alarm Volume 1", ._HSB_Alarm1.Value)
			_RqAlarmVol2 = _IniVal(_Ini, "Alarm Volume 2", ._HSB_Alarm2.Value)
			_AlarmLimit = _IniVal(_Ini, "Alarm Limit Time", CInt(._UD_Max_Alarm.Value))

			_RqCity = _IniVal(_Ini, "City", ._TB_WeatherPlace.Text)
			_RqWeather = _IniVal(_Ini, "Use Weather", ._ChkB_Weather.Checked)
			_RqWeatherNext = _IniVal(_Ini, "Weather Start Next Zone", ._ChkB_Weather_Next.Checked)
			_SpotBack = _IniVal(_Ini, "Use Spot", ._ChkB_Spot.Checked)
			_RqOvrCnt = _IniVal(_Ini, "Center Over Spot", ._ChkB_OvrCnt.Checked)
			_RqDisSpot = _IniVal(_Ini, "Use Disable Spot", ._RB_Dis_Spot.Checked)
			_SpotSize = _IniVal(_Ini, "Spot Size", CInt(._UD_Spot_Size.Value))
			' Unlike the keys around them, Hold Size and Hold Position default to True rather than
			' to a control.
			_RqSizeHold = _IniVal(_Ini, "Hold Size", True)
			_RqPosHold = _IniVal(_Ini, "Hold Position", True)

			_RqScd = _IniVal(_Ini, "Use Scheduler", ._ChkB_Scd.Checked)
			' Trim applies only to the default taken from the text box; a value from the file is
			' used as written.
			_ScdDir = _IniVal(_Ini, "Scheduler Place", ._TB_Scd_Place.Text.Trim())
			_RqReloadScd = _IniVal(_Ini, "Reload Schedule", ._ChkB_Reload.Checked)
			_RqScdOver = _IniVal(_Ini, "Schedule Over Weather", ._ChkB_ScdOver.Checked)
			_RqOverTime = _IniVal(_Ini, "Notice Time", CInt(._UD_OverTime.Value))
			_RqFollowCursor = _IniVal(_Ini, "Follow Cursor", ._ChkB_Follow.Checked)
			_FollowDelayTime = _IniVal(_Ini, "Follow Delay Time", CInt(._UD_Delay.Value))

			Dim _WkRB() As RadioButton = {._RB_BaseWeekday_Task_Sun, ._RB_BaseWeekday_Task_Mon, ._RB_BaseWeekday_Task_Tue, ._RB_BaseWeekday_Task_Wed, ._RB_BaseWeekday_Task_Thu, ._RB_BaseWeekday_Task_Fri, ._RB_BaseWeekday_Task_Sat}
			Dim _WkChk() As CheckBox = {._ChkB_BaseWeekday_Task_Sun, ._ChkB_BaseWeekday_Task_Mon, ._ChkB_BaseWeekday_Task_Tue, ._ChkB_BaseWeekday_Task_Wed, ._ChkB_BaseWeekday_Task_Thu, ._ChkB_BaseWeekday_Task_Fri, ._ChkB_BaseWeekday_Task_Sat}
			' Without a Week Start key, the default is the index of the checked radio button in
			' Sunday-to-Saturday order. For example, it is 1 when Monday is checked, and -1 when
			' none is checked.
			_StartOfWeek = _IniVal(_Ini, "Week Start", Array.FindIndex(_WkRB, Function(r) r.Checked))
			_WeekdayList.Clear()
			If _Ini.ContainsKey("Weekday") Then
				' Items that are not numeric are dropped: "1,2,x,5" gives 1, 2 and 5, and an empty
				' value gives an empty list.
				For Each _D As String In _Ini("Weekday").Split(","c)
					If IsNumeric(_D) Then _WeekdayList.Add(CInt(_D))
				Next
			Else
				For _I As Integer = 0 To 6
					If _WkChk(_I).Checked Then _WeekdayList.Add(_I)
				Next
			End If

			' The calendar offset defaults to 0 rather than to a control, while its width and
			' height default to FormCal's current size.
			_CalDistX = _IniVal(_Ini, "Calendar Distance X", 0)
			_CalDistY = _IniVal(_Ini, "Calendar Distance Y", 0)
			_CalW = _IniVal(_Ini, "Calendar Width", _FormCal.Width)
			_CalH = _IniVal(_Ini, "Calendar Height", _FormCal.Height)
			_RqStartSunday = _IniVal(_Ini, "Calendar Start Sunday", ._ChkB_SunD_Start.Checked)
			_RqJPHdr = _IniVal(_Ini, "Calendar Japanese DayOfWeek", ._ChkB_RqJPHdr.Checked)
			_ScdReadTime = _IniVal(_Ini, "Tomorrow Scd Read Time", ._UD_TomScd.IntTime)
			_RqCalOpa = _IniVal(_Ini, "Calendar Backcolor Opacity", CInt(._UD_Cal_Opa.Value))
			_OptLocX = _IniVal(_Ini, "Option Location X", .Left)
			_OptLocY = _IniVal(_Ini, "Option Location Y", .Top)
			_RqOffset = _IniVal(_Ini, "Use Offset", ._ChkB_RqOffset.Checked)
			_RqOffsetTime = _IniVal(_Ini, "Offset Time", CInt(._UD_RqOffset.Value))
			_DebugMode = _IniVal(_Ini, "Debug", ._ChkB_Debug.Checked)

			_FontDate = _IniFont(_Ini, "Date Font", ._UD_Size_Date.Value, ._ChkB_Bold_Date.Checked, ._ChkB_Ita_Date.Checked)
			_FontTime = _IniFont(_Ini, "Time Font", ._UD_Size_Time.Value, ._ChkB_Bold_Time.Checked, ._ChkB_Ita_Time.Checked)
			_FontWeather = _IniFont(_Ini, "Weather Font", ._UD_Size_Weather.Value, ._ChkB_Bold_Weather.Checked, ._ChkB_Ita_Weather.Checked)

			_RqMsg_Scd_Full = _IniVal(_Ini, "Use Schedule Message Marquee", ._RB_Full_Scd.Checked)
			_RqMsg_Scd_Full_Speed = _IniVal(_Ini, "Schedule Message Speed", CInt(._UD_Speed_Msg_Scd.Value))
			_RqDispTime_Scd = _IniVal(_Ini, "Schedule Message Disply Time", CInt(._UD_DspTim_Msg_Scd.Value))
			_FontMsg_Scd = _IniFont(_Ini, "Schedule Message Font", ._UD_Size_Msg_Scd.Value, ._ChkB_Bold_Msg_Scd.Checked, ._ChkB_Ita_Msg_Scd.Checked)
			_RqGradMsgScd = _IniVal(_Ini, "Use Schedule Message Gradation Color", ._ChkB_GradMsg_Scd.Checked)
			_Col_Message_Scd1 = _IniCol(_Ini, "Schedule Message Font Color1", ._B_Col_Msg_Scd1.BackColor)
			_Col_Message_Scd2 = _IniCol(_Ini, "Schedule Message Font Color2", ._B_Col_Msg_Scd2.BackColor)
			_RqMsg_Timer_Full = _IniVal(_Ini, "Use Timer Message Marquee", ._RB_Full_Timer.Checked)
			_RqMsg_Timer_Full_Speed = _IniVal(_Ini, "Timer Message Speed", CInt(._UD_Speed_Msg_Timer.Value))
			_RqDispTime_Timer = _IniVal(_Ini, "Timer Message Disply Time", CInt(._UD_DspTim_Msg_Timer.Value))
			_FontMsg_Timer = _IniFont(_Ini, "Timer Message Font", ._UD_Size_Msg_Timer.Value, ._ChkB_Bold_Msg_Timer.Checked, ._ChkB_Ita_Msg_Timer.Checked)
			_RqGradMsgTimer = _IniVal(_Ini, "Use Timer Message Gradation Color", ._ChkB_GradMsg_Timer.Checked)
			_Col_Message_Timer1 = _IniCol(_Ini, "Timer Message Font Color1", ._B_Col_Msg_Timer1.BackColor)
			_Col_Message_Timer2 = _IniCol(_Ini, "Timer Message Font Color2", ._B_Col_Msg_Timer2.BackColor)
		End With

		' "x0,y0:x1,y1:...:x4,y4"
		ReDim _PosMod(4)
		If _Ini.ContainsKey("Text Position Modify") Then
			Dim _Pts() As String = _Ini("Text Position Modify").Split(":"c)
			' At most five pairs are read: "3,-2:0,5" sets entries 0 and 1, and a sixth pair would
			' be ignored.
			For _I As Integer = 0 To Math.Min(4, _Pts.Length - 1)
				Dim _XY() As String = _Pts(_I).Split(","c)
				If _XY.Length = 2 AndAlso IsNumeric(_XY(0)) AndAlso IsNumeric(_XY(1)) Then _PosMod(_I) = New Point(CInt(_XY(0)), CInt(_XY(1)))
			Next
		End If
	End Sub

	''' <summary>
	''' Returns the file value converted to T, the type of _Dft. A missing key returns _Dft without
	''' logging. A value that cannot be converted is logged and also returns _Dft.
	''' Convert.ChangeType parses with the current culture.
	''' </summary>
	Private Function _IniVal(Of T)(ByVal _Ini As Dictionary(Of String, String), ByVal _Key As String, ByVal _Dft As T) As T
		Try
			If _Ini.ContainsKey(_Key) Then Return CType(Convert.ChangeType(_Ini(_Key), GetType(T)), T)
		Catch ex As Exception
			_LogOut(ex)
		End Try
		Return _Dft
	End Function

	''' <summary>
	''' This goes through the Integer form of _IniVal, so the stored value must be a whole number; a
	''' missing or bad value gives back _Dft unchanged.
	''' </summary>
	Private Function _IniCol(ByVal _Ini As Dictionary(Of String, String), ByVal _Key As String, ByVal _Dft As Color) As Color
		Return Color.FromArgb(_IniVal(_Ini, _Key, _Dft.ToArgb))
	End Function

	''' <summary>"name Name/Size/Bold/Italic"; the family defaults to the forms' MS UI Gothic.</summary>
	Private Function _IniFont(ByVal _Ini As Dictionary(Of String, String), ByVal _Name As String, ByVal _Size As Decimal, ByVal _Bold As Boolean, ByVal _Ita As Boolean) As Font
		' Each font part is its own key under the given name, e.g. "Date Font Size=12" and "Date
		' Font Bold=True". A missing part takes the control's value, or the family default for the
		' name.
		Dim _Style As FontStyle = FontStyle.Regular
		If _IniVal(_Ini, _Name & " Bold", _Bold) Then _Style = _Style Or FontStyle.Bold
		If _IniVal(_Ini, _Name & " Italic", _Ita) Then _Style = _Style Or FontStyle.Italic
		Return New Font(_IniVal(_Ini, _Name & " Name", "MS UI Gothic"), _IniVal(_Ini, _Name & " Size", CSng(_Size)), _Style)
	End Function

	''' <summary>
	''' Finds the schedule database in Scheduler Place, newest first, as DBConvert does: version 7,
	''' 6, 5, then the unnumbered file with the version 5 layout. _DBVer is 0 when there is none.
	''' </summary>
	Public Sub _Find_DB()
		' Both are reset first, so a failed or empty search never leaves an earlier database
		' selected.
		_DBVer = 0
		_DBStr = ""
		Try
			If _RqScd AndAlso _ScdDir <> "" Then
				' The first existing file wins. 0 stands for OzScheduler.sqlite without a number,
				' which is treated as version 5. With OzScheduler6.sqlite and OzScheduler.sqlite
				' both present, _DBVer becomes 6.
				For Each _Ver As Integer In {7, 6, 5, 0}
					Dim _File As String = _ScdDir & "\OzScheduler" & If(_Ver = 0, "", _Ver.ToString) & ".sqlite"
					If File.Exists(_File) Then
						_DBVer = If(_Ver = 0, 5, _Ver)
						_DBStr = "Version=3;Data Source=" & _File & ";New=False;Compress=True;"
						Exit For
					End If
				Next
			End If
			' The option form's label is updated even when nothing was found, and then it shows 0.
			_FormOpt._L_5_DBVer.Text = _DBVer.ToString
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>
	''' Brings form n to the front: 1 FormMain, 2 FormDropItem, 3 FormMemo, 4 FormTempTim,
	''' 5 FormShutDown, 6 FormStopW, 7 FormCal, 8 FormMsgDialog, 9 FormScd.
	''' </summary>
	Public Sub _SetTopMost(ByVal _No As Integer)
		' Numbers outside 1 to 9 do nothing; a form that is not yet created throws, and the
		' exception is logged.
		Try
			Select Case _No
				Case 1 : _FormMain._MeTop()
				Case 2 : _FormDropItem._MeTop()
				Case 3 : _FormMemo._MeTop()
				Case 4 : _FormTempTim._MeTop()
				Case 5 : _FormShutDown._MeTop()
				Case 6 : _FormStopW._MeTop()
				Case 7 : _FormCal._MeTop()
				Case 8 : _FormMsgDialog._MeTop()
				Case 9 : _FormScd._MeTop()
			End Select
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>
	''' Redraws the clock: the time to show, the text sizes the drawers read, then hatching,
	''' analog face, digital lines, weather line and the scrolling over-text into _BMP.
	''' </summary>
	Public Sub _Dsp()
		Try
			' Each call returns without drawing until start-up has created FormMain, run _Read_Ini
			' (which sets _PosMod) and loaded _FontDate.
			If _FormMain Is Nothing OrElse _PosMod Is Nothing OrElse _FontDate Is Nothing Then Exit Sub
			' With Use Offset on, the shown time runs _RqOffsetTime minutes ahead of the clock; a
			' negative value puts it behind.
			_NowMod = If(_RqOffset, Now.AddMinutes(_RqOffsetTime), Now)
			' Pens are built once, on the first redraw. _Pen_Shadow6 must exist before the
			' measuring below, which draws with it.
			If _Pen_Shadow6 Is Nothing Then _Make_Pen()

			' Sizes are scaled, then rounded to whole points with banker's rounding: a 10-point
			' font at scale 1.25 gives CInt(12.5) = 12.
			Dim _FD As New Font(_FontDate.FontFamily, CInt(_FontDate.Size * _RqScale), _FontDate.Style)
			Dim _FT As New Font(_FontTime.FontFamily, CInt(_FontTime.Size * _RqScale), _FontTime.Style)
			Dim _Time As String = _MakeTime()
			' Padding grows with the scale but never drops below 2 pixels: scale 0.4 gives
			' CInt(1.6) = 2, and scale 2 gives 8.
			_Mod = Math.Max(2, CInt(4 * _RqScale))
			_StrRect1A = If(_RqTimeOnly, Rectangle.Empty, _Mesure_Str(_MakeDate(), _FD))
			_StrRect1B = If(_RqDoWD AndAlso Not _RqTimeOnly, _Mesure_Str("(" & Today.ToString("ddd") & ")", _FD), Rectangle.Empty)
			_StrRect2A = _Mesure_Str(_Time, _FT)
			_StrRect2B = If(_RqDoWT AndAlso Not _RqTimeOnly, _Mesure_Str("(" & Today.ToString("ddd") & ")", _FD), Rectangle.Empty)
			' The time is split into all but its last three characters, the third-to-last
			' character and the last two characters. For example, "12:34:56" splits into "12:34",
			' ":" and "56". A string shorter than five characters keeps the previous three
			' rectangles.
			If _Time.Length >= 5 Then
				_StrRect2A1 = _Mesure_Str(_Time.Substring(0, _Time.Length - 3), _FT)
				_StrRect2A2 = _Mesure_Str(_Time.Substring(_Time.Length - 3, 1), _FT)
				_StrRect2A3 = _Mesure_Str(_Time.Substring(_Time.Length - 2), _FT)
			End If
			_MaxH = Math.Max(_StrRect1A.Height, _StrRect2A.Height)
			_DC = _MaxH \ 2

			' 桁と行の大きさ
			Dim _W1 As Integer = _StrRect1A.Width + If(_StrRect1B.Width > 0, _Mod + _StrRect1B.Width, 0)
			' With _RqDotDoW the separator's width is counted twice; a shown weekday adds two
			' padding widths in front of it.
			Dim _W2 As Integer = If(_RqDotDoW, _StrRect2A1.Width + _StrRect2A2.Width * 2 + _StrRect2A3.Width, _StrRect2A.Width) +
								 If(_StrRect2B.Width > 0, _Mod * 2 + _StrRect2B.Width, 0)
			Dim _DigW, _DigH As Integer
			_YMod0 = _Mod
			' One line puts date and time side by side and centres each piece in the height _MaxH.
			' Two lines stack the date over the time and take the wider line's width.
			If _Rq1Line Then
				_DigW = _W1 + _Mod * 3 + _W2
				_DigH = _MaxH + _Mod * 2
				_ModY1A = (_MaxH - _StrRect1A.Height) \ 2 : _ModY1B = (_MaxH - _StrRect1B.Height) \ 2
				_ModY2A = (_MaxH - _StrRect2A.Height) \ 2 : _ModY2B = (_MaxH - _StrRect2B.Height) \ 2
			Else
				_DigW = Math.Max(_W1, _W2)
				' Example for two lines: _Mod 4, date height 20 and time height 30 give 4 + 24 +
				' 30 + 4 = 62. Time Only leaves out the date height but keeps its padding.
				_DigH = _YMod0 + If(_RqTimeOnly, _Mod, _StrRect1A.Height + _Mod) + _StrRect2A.Height + _Mod
				_ModY1A = 0 : _ModY1B = (_StrRect1A.Height - _StrRect1B.Height) \ 2
				_ModY2A = 0 : _ModY2B = (_StrRect2A.Height - _StrRect2B.Height) \ 2
			End If
			' The face height follows the digital block but is never below 40 pixels at scale 1.
			' With no digital display it is a fixed 120 pixels at scale 1.
			_ModH = If(_RqDigital, Math.Max(_DigH, CInt(40 * _RqScale)), CInt(120 * _RqScale))

			' When the analog face is shown, the digital text starts at ten ninths of the face
			' height. For example, _ModH 90 gives _X0 100, which leaves a gap after the
			' 98-pixel-wide face.
			Dim _X0 As Integer = If(_RqAnalog, CInt(_ModH / 9 * 10), 0)
			Dim _W As Integer = Math.Max(If(_RqAnalog, _ModH + 8, 0), If(_RqDigital, _X0 + _DigW + _Mod * 2, 0))
			Dim _H As Integer = Math.Max(If(_RqAnalog, _ModH + 8, 0), If(_RqDigital, _DigH, 0))
			' _WeatherY marks the top of the extra row; it is recorded before the row's height is
			' added.
			Dim _WeatherY As Integer = _H
			If _RqWeather AndAlso _WeatherValid AndAlso _BMP_Weather IsNot Nothing Then
				_W = Math.Max(_W, _X0 + _BMP_Weather.Width + _Mod)
				_H += _BMP_Weather.Height + _Mod
			ElseIf _TScdOvrRun AndAlso _OverMsg <> "" Then
				' 天気の行が無くても予告を流す行を足す
				_H += Math.Max(_MaxH, 16)
			End If
			' Both sides are kept at least 16 pixels, so the bitmap is never empty even with
			' analog, digital and weather all off.
			_W = Math.Max(_W, 16) : _H = Math.Max(_H, 16)

			SyncLock _LockBMP
				' _BMP is replaced only when its size changes, and _BMP_Merge_Over only when its
				' width changes, so _BMP_Merge_Over keeps the height it was created with.
				If _BMP Is Nothing OrElse _BMP.Width <> _W OrElse _BMP.Height <> _H Then _BMP = New Bitmap(_W, _H)
				If _BMP_Merge_Over Is Nothing OrElse _BMP_Merge_Over.Width <> _W Then _BMP_Merge_Over = New Bitmap(_W, Math.Max(_MaxH, 16))
				Using _G As Graphics = Graphics.FromImage(_BMP)
					_G.Clear(Color.Transparent)
					_G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
					_DrawHatch(_G)
					_DrawHatchM(_G)
					If _RqAnalog Then _DrawAnalog(_G)
					If _RqDigital Then _DrawDigital(_G)
					' The over message takes the weather row's place while it runs; the weather
					' picture is shown only when no message is running.
					If _TScdOvrRun AndAlso _OverMsg <> "" Then
						' 予定の予告は天気の行に重ねて流す
						_G.DrawImage(_BMP_Merge_Over, 0, _WeatherY)
					ElseIf _RqWeather AndAlso _WeatherValid AndAlso _BMP_Weather IsNot Nothing Then
						' _PosMod(4), from Text Position Modify, shifts the weather picture away
						' from its base position.
						_G.DrawImage(_BMP_Weather, _X0 + _PosMod(4).X, _WeatherY + _PosMod(4).Y)
					End If
				End Using
			End SyncLock

			' The client area is kept 8 pixels larger each way than _BMP. This is done only while
			' Hold Size is on and _InResize is False.
			If Not _InResize AndAlso _RqSizeHold AndAlso _FormMain.ClientSize <> New Size(_W + 8, _H + 8) Then
				_FormMain.ClientSize = New Size(_W + 8, _H + 8)
			End If
			_FormMain.Invalidate()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>The area that the text covers when _GetStrBMP draws it with the shadow pen.</summary>
	Private Function _Mesure_Str(ByVal _Txt As String, ByVal _Font As Font) As Rectangle
		' Empty text measures as an empty rectangle, so parts that are switched off add no width
		' or height.
		If _Txt = "" Then Return Rectangle.Empty
		Dim _Size As SizeF
		Using _WkBMP As New Bitmap(1, 1), _WkG As Graphics = Graphics.FromImage(_WkBMP)
			_Size = _WkG.MeasureString(_Txt, _Font)
		End Using
		' MeasureString only sizes the scratch picture. The 20 extra pixels leave room for the
		' shadow pen around the glyphs, and _Mesure_String_Sub takes the area from the drawn
		' picture.
		Using _Base As Bitmap = _GetStrBMP(_Txt, _Font, _Pen_Shadow6, Brushes.Black, New Rectangle(0, 0, CInt(_Size.Width) + 20, CInt(_Size.Height) + 20))
			If _Base Is Nothing Then Return Rectangle.Empty
			Return _Mesure_String_Sub(_Base)
		End Using
	End Function

	''' <summary>Measures the weather line and keeps its picture for the weather row.</summary>
	Public Sub _MS4(ByVal _G As Graphics, ByVal _Pen As Pen, ByVal _Br As Brush, ByVal _Width As Integer, ByVal _Txt As String)
		Try
			Dim _Font As New Font(_FontWeather.FontFamily, CInt(_FontWeather.Size * _RqScale), _FontWeather.Style)
			' The weather text wraps at _Width. This first drawing, with the caller's pen and
			' brush, only serves to find _StrRect3.
			Dim _Size As SizeF = _G.MeasureString(_Txt.Trim, _Font, _Width)
			Using _Base As Bitmap = _GetStrBMP(_Txt.Trim, _Font, _Pen, _Br, New Rectangle(0, 0, CInt(_Size.Width) + 20, CInt(_Size.Height) + 20))
				' When the measuring picture is Nothing, the previous weather picture and
				' _WeatherValid are left unchanged.
				If _Base Is Nothing Then Exit Sub
				_StrRect3 = _Mesure_String_Sub(_Base)
			End Using
			SyncLock _LockBMP
				' The kept picture is drawn again with _Pen_Shadow6 and _Br_Weather into the area
				' _StrRect3. This happens inside _LockBMP, so _Dsp never sees the picture and its
				' flag out of step.
				_BMP_Weather = _GetStrBMP(_Txt.Trim, _Font, _Pen_Shadow6, _Br_Weather, _StrRect3)
				_WeatherValid = _BMP_Weather IsNot Nothing
			End SyncLock
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>
	''' Speaks talk and shows disp as the schedule ("S") or timer ("T") message settings choose: the
	''' full-screen marquee or the dialog.
	''' </summary>
	Public Sub _Info(ByVal _Talk As String, ByVal _Disp As String, ByVal _Kind As String)
		Try
			' Speech is queued to _TalkScdList and started only when there is text and both voice
			' switches allow it; it does not depend on _Disp.
			If _Talk <> "" AndAlso _RqMsg_Voice AndAlso _AllowVoice Then
				_TalkScdList.Add(_Talk)
				_Talk_Scd()
			End If
			' Empty display text means the call only speaks.
			If _Disp = "" Then Exit Sub
			' Kinds other than S and T always go to the dialog. The marquee runs on its own thread
			' and gets the text with a %s or %t prefix. For example, _Info("", "Meeting", "S")
			' with the schedule marquee on passes "%sMeeting".
			If (_Kind = "S" AndAlso _RqMsg_Scd_Full) OrElse (_Kind = "T" AndAlso _RqMsg_Timer_Full) Then
				Dim _Th As New Thread(AddressOf _Thr_Marquee_Msg)
				_Th.Start(If(_Kind = "T", "%t", "%s") & _Disp)
			Else
				_FormMsgDialog._Dlg_Show(_Disp)
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>
	''' The pre-chime: pauses MP3, sets the notice volume and plays the notice sound through MCI;
	''' FormMain.WndProc finishes it when MCI notifies.
	''' </summary>
	Public Sub _Notice_Work()
		Try
			' Both flags are raised before any sound call; if the start fails, the catch lowers
			' only _InNotice.
			_InNotice = True
			_NoticeReady = True
			' _TalkTimeData is one minute past the current (offset) time, e.g. 11:59:30 gives
			' 12:00:30.
			_TalkTimeData = If(_RqOffset, Now.AddMinutes(_RqOffsetTime), Now).AddMinutes(1)
			' _RqReset records whether MP3 playback was paused here.
			_RqReset = _InMP3Play
			If _InMP3Play Then _WMP_MP3.controls.pause()
			_SetVol(_RqNoticeVol, _RqNoticeVol)
			' The sound is opened under the alias Notice and played with notify, so MCI posts its
			' completion to FormMain's window.
			mciSendString("open """ & _MyPath & "\予告.wav"" alias Notice", "", 0, 0)
			mciSendString("play Notice notify", "", 0, _FormMain._GetHandle())
		Catch ex As Exception
			_InNotice = False
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>Follow Cursor: puts the clock at the base position on display _CurDispPos.</summary>
	Public Sub _Move_FormMain()
		Try
			' The base position is kept relative to display 0 and shifted by the same amount onto
			' the target display. For example, base (100, 50), display 0 at (0, 0) and a target at
			' (1920, 0) give (2020, 50).
			Dim _Dst As Rectangle = _DispRectList(_CurDispPos)
			Dim _Prm As Rectangle = _DispRectList(0)
			' Invoke runs _MeLoc on FormMain's UI thread, so this sub can be called from a worker
			' thread. An index beyond _DispRectList throws, and the exception is logged.
			_FormMain.Invoke(New _DlgIntInt(AddressOf _FormMain._MeLoc), _Dst.X + _FormMainBaseX - _Prm.X, _Dst.Y + _FormMainBaseY - _Prm.Y)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>
	''' 1 shut down, 2 reboot, 3 sleep or hibernate, 4 sleep with a timed wake. Windows is asked
	''' through WMI; elsewhere the call fails and is logged.
	''' </summary>
	Public Sub _ShutDown_Reboot(ByVal _Mode As Integer)
		Try
			' Modes other than 1 to 4 do nothing.
			Select Case _Mode
				Case 1, 2
					Using _Cls As New Management.ManagementClass("Win32_OperatingSystem")
						' EnablePrivileges lets the Win32Shutdown call get the shutdown privilege;
						' the method is invoked on each operating-system instance returned.
						_Cls.Scope.Options.EnablePrivileges = True
						For Each _OS As Management.ManagementObject In _Cls.GetInstances()
							_OS.InvokeMethod("Win32Shutdown", New Object() {If(_Mode = 1, 1 Or 4, 2 Or 4), 0})
						Next
					End Using
				Case 3
					' The Hibernate option picks hibernate or sleep. The two False arguments
					' neither force the change nor disable wake events, so a wake timer can still
					' end the sleep.
					Application.SetSuspendState(If(_RqHiber, PowerState.Hibernate, PowerState.Suspend), False, False)
				Case 4
					_SleepResume()
			End Select
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
End Module
