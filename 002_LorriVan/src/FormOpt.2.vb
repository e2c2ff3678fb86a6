Imports Microsoft.Win32
Imports OzUD.Utils
Imports System.Security.Cryptography
Imports System.Web

Partial Public Class FormOpt
    Inherits Form

#Region "Mainform->Optionform ByVal Function"
	''' <summary>現在の設定を各コントロールに表示する (OK の逆)</summary>
	Public Sub _SetValue()
		Try
			' _NoWork stays True while every control is loaded from the stored settings, and the
			' Finally block resets it to False even when one of the assignments throws.
			_NoWork = True
			_ChkB_Analog.Checked = _RqAnalog : _ChkB_Digital.Checked = _RqDigital
			_ChkB_Second.Checked = _RqSecond : _ChkB_TimeOnly.Checked = _RqTimeOnly : _ChkB_1Line.Checked = _Rq1Line
			_RB_None.Checked = _RqDotNon : _RB_1H.Checked = _RqDot1 : _RB_3H.Checked = _RqDot3 : _RB_6H.Checked = _RqDot6 : _RB_12H.Checked = _RqDot12
			_ChkB_Gen.Checked = _RqGen : _ChkB_GenJ.Checked = _RqGenJ : _ChkB_Y4.Checked = _RqY4 : _ChkB_Y2.Checked = _RqY2
			_ChkB_Disp_DoW_Date.Checked = _RqDoWD : _ChkB_Disp_DoW_Time.Checked = _RqDoWT : _ChkB_H24D.Checked = _Rq24HD
			_ChkB_NumOnly.Checked = _RqNumOnly : _ChkB_DotDoW.Checked = _RqDotDoW
			_ChkB_Hatch.Checked = _RqHatch : _ChkB_Hatch_A.Checked = _RqHatchAnalog : _ChkB_Hatch_D.Checked = _RqHatchDigital
			_ChkB_GradHatch_A.Checked = _RqGradHatch_A : _ChkB_GradHatch_D.Checked = _RqGradHatch_D
			_CbBx_Hatch.Text = _HatchStyle : _ChkB_REdge.Checked = _RqREdge
			' This array and the colour array below are paired by position: button i gets colour
			' i. A new colour setting must be added to both lists at the same index, or every
			' later button shows the wrong colour.
			Dim _Btn() As Button = {_B_Col_Border, _B_Col_Center, _B_Col_Long, _B_Col_Short, _B_Col_Sec, _B_Col_Mark1, _B_Col_Mark3, _B_Col_Mark6, _B_Col_Mark12,
									 _B_Col_Date, _B_Col_Time, _B_Col_Weather, _B_Col_Shadow, _B_Col_Hatch_A_In, _B_Col_Hatch_A_Out, _B_Col_Hatch_D_Top, _B_Col_Hatch_D_Btm,
									 _B_Col_Msg_Scd1, _B_Col_Msg_Scd2, _B_Col_Msg_Timer1, _B_Col_Msg_Timer2}
			Dim _Col() As Color = {_Col_Border, _Col_Center, _Col_Long, _Col_Short, _Col_Sec, _Col_Mark1, _Col_Mark3, _Col_Mark6, _Col_Mark12,
								   _Col_Date, _Col_Time, _Col_Weather, _Col_Shadow, _Col_Hat_A_In, _Col_Hat_A_Out, _Col_Hat_D_Top, _Col_Hat_D_Btm,
								   _Col_Message_Scd1, _Col_Message_Scd2, _Col_Message_Timer1, _Col_Message_Timer2}
			For _I As Integer = 0 To _Btn.Length - 1
				_Btn(_I).BackColor = _Col(_I)
			Next
			_SetFont(_FontDate, _CbBx_Font_Date, _UD_Size_Date, _ChkB_Bold_Date, _ChkB_Ita_Date)
			_SetFont(_FontTime, _CbBx_Font_Time, _UD_Size_Time, _ChkB_Bold_Time, _ChkB_Ita_Time)
			_SetFont(_FontWeather, _CbBx_Font_Weather, _UD_Size_Weather, _ChkB_Bold_Weather, _ChkB_Ita_Weather)
			_SetFont(_FontMsg_Scd, _CbBx_Font_Msg_Scd, _UD_Size_Msg_Scd, _ChkB_Bold_Msg_Scd, _ChkB_Ita_Msg_Scd)
			_SetFont(_FontMsg_Timer, _CbBx_Font_Msg_Timer, _UD_Size_Msg_Timer, _ChkB_Bold_Msg_Timer, _ChkB_Ita_Msg_Timer)
			' The scale is stored as a factor but the track bar holds a percentage, clamped to its
			' range. For example, 1.25 gives 125; if Maximum were 200, a stored 3.0 would give 300
			' and be cut to 200.
			_TrB_Scale.Value = Math.Max(_TrB_Scale.Minimum, Math.Min(_TrB_Scale.Maximum, CInt(_RqScale * 100)))
			' Both radio buttons come from one Boolean, so exactly one of them is checked.
			_RB_Full_Scd.Checked = _RqMsg_Scd_Full : _RB_Dialog_Scd.Checked = Not _RqMsg_Scd_Full
			_UD_Speed_Msg_Scd.Value = _RqMsg_Scd_Full_Speed : _UD_DspTim_Msg_Scd.Value = _RqDispTime_Scd : _ChkB_GradMsg_Scd.Checked = _RqGradMsgScd
			_RB_Full_Timer.Checked = _RqMsg_Timer_Full : _RB_Dialog_Timer.Checked = Not _RqMsg_Timer_Full
			_UD_Speed_Msg_Timer.Value = _RqMsg_Timer_Full_Speed : _UD_DspTim_Msg_Timer.Value = _RqDispTime_Timer : _ChkB_GradMsg_Timer.Checked = _RqGradMsgTimer
			' Each volume is capped at 100 before it reaches its scroll bar; only the upper bound
			' is applied here.
			_ChkB_Voice.Checked = _RqVoice : _HSB_Voice.Value = Math.Min(_RqVoiceVol, 100) : _ChkB_H24V.Checked = _Rq24HV
			_ChkB_Message_Voice.Checked = _RqMsg_Voice : _ChkB_Start_Voice.Checked = _RqStartVoice : _TB_Start_Voice.Text = _StartVoice
			_ChkB_Notice.Checked = _RqNoticeBell : _ChkB_Notice_At0.Checked = _RqNotice0 : _HSB_Notice.Value = Math.Min(_RqNoticeVol, 100)
			_HSB_MP3.Value = Math.Min(_RqMP3Vol, 100) : _ChkB_Limit.Checked = _RqPlayLimit : _UD_Max_Play.Value = _PlayLimit : _ChkB_Rand_Play.Checked = _RqRandam
			_HSB_Alarm1.Value = Math.Min(_RqAlarmVol1, 100) : _HSB_Alarm2.Value = Math.Min(_RqAlarmVol2, 100) : _UD_Max_Alarm.Value = _AlarmLimit
			_ChkB_Weather.Checked = _RqWeather : _TB_WeatherPlace.Text = _RqCity : _ChkB_Weather_Next.Checked = _RqWeatherNext
			_ChkB_Spot.Checked = _SpotBack : _RB_Dis_Spot.Checked = _RqDisSpot : _RB_Near_Trans.Checked = Not _RqDisSpot
			_ChkB_OvrCnt.Checked = _RqOvrCnt : _UD_Spot_Size.Value = _SpotSize
			_ChkB_Scd.Checked = _RqScd : _TB_Scd_Place.Text = _ScdDir : _ChkB_Reload.Checked = _RqReloadScd
			_ChkB_ScdOver.Checked = _RqScdOver : _UD_OverTime.Value = _RqOverTime : _UD_TomScd.IntTime = _ScdReadTime
			_ChkB_SunD_Start.Checked = _RqStartSunday : _ChkB_RqJPHdr.Checked = _RqJPHdr : _UD_Cal_Opa.Value = _RqCalOpa
			_ChkB_Follow.Checked = _RqFollowCursor : _UD_Delay.Value = _FollowDelayTime
			_ChkB_Conf.Checked = _RqConf : _UD_ConfTime.Value = _RqConfTime : _ChkB_DownOnFail.Checked = _RqFailDown : _ChkB_Hiber.Checked = _RqHiber
			_UD_Dft_Intv.Value = _DftIntv : _UD_Fix_Timer.Value = _FixTime : _ChkB_Tray.Checked = _RqTray
			_ChkB_RqOffset.Checked = _RqOffset : _UD_RqOffset.Value = _RqOffsetTime : _ChkB_Debug.Checked = _DebugMode
			Dim _WkRB() As RadioButton = {_RB_BaseWeekday_Task_Sun, _RB_BaseWeekday_Task_Mon, _RB_BaseWeekday_Task_Tue, _RB_BaseWeekday_Task_Wed, _RB_BaseWeekday_Task_Thu, _RB_BaseWeekday_Task_Fri, _RB_BaseWeekday_Task_Sat}
			Dim _WkChk() As CheckBox = {_ChkB_BaseWeekday_Task_Sun, _ChkB_BaseWeekday_Task_Mon, _ChkB_BaseWeekday_Task_Tue, _ChkB_BaseWeekday_Task_Wed, _ChkB_BaseWeekday_Task_Thu, _ChkB_BaseWeekday_Task_Fri, _ChkB_BaseWeekday_Task_Sat}
			' Index 0 to 6 follows the array order, Sunday to Saturday. Only the radio button
			' whose index equals _StartOfWeek is checked, so 1 selects Monday. Each check box is
			' ticked when its index is in _WeekdayList.
			For _I As Integer = 0 To 6
				_WkRB(_I).Checked = (_I = _StartOfWeek)
				_WkChk(_I).Checked = _WeekdayList.Contains(_I)
			Next
			_L_5_DBVer.Text = _DBVer.ToString
			' Each entry of _DftMemoList becomes one line of the memo box.
			_TB_DftMemo.Lines = _DftMemoList.ToArray()
			' This call sets the enabled state of the analog and digital options. It saves and
			' restores _NoWork, so the flag is still True here.
			_A_D_Chk()
		Catch ex As Exception
			' On an exception, controls after the failing assignment keep their earlier values;
			' the error is only logged.
			_LogOut(ex)
		Finally
			_NoWork = False
		End Try
	End Sub

	''' <summary>
	''' Copies a font into its four editors: family name into the combo box, point size as Decimal,
	''' and the bold and italic flags. Other style bits have no control here.
	''' </summary>
	Private Sub _SetFont(ByVal _Font As Font, ByVal _CbBx As ComboBox, ByVal _UD As OzUD.OzUD, ByVal _Bold As CheckBox, ByVal _Ita As CheckBox)
		_CbBx.Text = _Font.FontFamily.Name
		_UD.Value = CDec(_Font.Size)
		_Bold.Checked = _Font.Bold
		_Ita.Checked = _Font.Italic
	End Sub

	''' <summary>アナログ・デジタルのチェックをメニューに合わせる</summary>
	Public Sub _A_D_Chk()
		Try
			' The caller's _NoWork value is saved so that a call from _SetValue does not clear the
			' flag before _SetValue has finished.
			Dim _Prv As Boolean = _NoWork
			_NoWork = True
			_ChkB_Analog.Checked = _RqAnalog
			_ChkB_Digital.Checked = _RqDigital
			' The seconds option is usable only in analog mode. The one-line, time-only and
			' day-of-week options are usable only in digital mode.
			_ChkB_Second.Enabled = _RqAnalog
			_ChkB_1Line.Enabled = _RqDigital : _ChkB_TimeOnly.Enabled = _RqDigital
			_ChkB_Disp_DoW_Date.Enabled = _RqDigital : _ChkB_Disp_DoW_Time.Enabled = _RqDigital
			_NoWork = _Prv
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Public Sub _Make_IntvCbBx()
		Try
			' The list is rebuilt from scratch, so item i is the name of _IntvSetList(i).
			_CbBx_Intv_Set.Items.Clear()
			For Each _Set As _IntvSet In _IntvSetList
				_CbBx_Intv_Set.Items.Add(_Set._Name)
			Next
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Public Sub _Make_TaskCbBx()
		Try
			' Item i is the name of _TaskSetList(i). _Add_New_Task relies on this order when it
			' selects the last item.
			_CbBx_Task_Set.Items.Clear()
			For Each _Set As _TaskSet In _TaskSetList
				_CbBx_Task_Set.Items.Add(_Set._Name)
			Next
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>ドロップされたファイルか URL を FormDropItem の時刻に実行するタスクを足す</summary>
	Public Sub _Add_New_Task()
		Try
			Dim _Task As New _TaskSet
			' The name is built from the time text with its colons removed; a time shown as 12:30
			' would give タスク1230.
			_Task._Name = "タスク" & _FormDropItem._UD_Time.Text.Replace(":", "")
			_Task._Enable = True
			_Task._ST = _FormDropItem._UD_Time.IntTime
			' The three day lists start empty rather than Nothing.
			_Task._DoW = New List(Of Integer) : _Task._DoW_WeekNum = New List(Of Integer) : _Task._Days = New List(Of Integer)
			_Task._Act = 2
			_Task._ActData = _FormDropItem._TB_DropItem.Text
			_TaskSetList.Add(_Task)
			' The task list is written out before the combo box is rebuilt. The new task was
			' appended, so the last index selects it.
			_Write_Task()
			_Make_TaskCbBx()
			_CbBx_Task_Set.SelectedIndex = _TaskSetList.Count - 1
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
#End Region

End Class
