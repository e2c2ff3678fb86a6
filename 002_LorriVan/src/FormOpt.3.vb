Partial Public Class FormOpt
    Inherits System.Windows.Forms.Form

#Region "Member Declaration"

#End Region


#Region "天気・カレンダー"

	''' <summary>
	''' Enabled states are set first, so they follow the boxes even while _NoWork holds back the
	''' rest; the settings are copied into the _Rq fields only once the form has a handle.
	''' </summary>
	Private Sub _Weather_Cal_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Weather.CheckedChanged, _ChkB_Weather_Next.CheckedChanged,
			_ChkB_ScdOver.CheckedChanged, _ChkB_SunD_Start.CheckedChanged, _ChkB_RqJPHdr.CheckedChanged, _TB_WeatherPlace.TextChanged
		Try
			For Each _C As Control In {_TB_WeatherPlace, _CbBx_Font_Weather, _UD_Size_Weather, _GB_Style_Weather, _ChkB_Weather_Next, _ChkB_ScdOver}
				_C.Enabled = _ChkB_Weather.Checked
			Next
			' The over-time count is usable only when both weather and the schedule-over box are
			' on.
			_UD_OverTime.Enabled = _ChkB_Weather.Checked AndAlso _ChkB_ScdOver.Checked
			If _NoWork OrElse Not IsHandleCreated Then Exit Sub
			' Read before _RqWeather is overwritten, so this is True only on an off-to-on change,
			' and weather is fetched then rather than on every event.
			Dim _WeatherOn As Boolean = _ChkB_Weather.Checked AndAlso Not _RqWeather
			_RqWeather = _ChkB_Weather.Checked : _RqWeatherNext = _ChkB_Weather_Next.Checked : _RqScdOver = _ChkB_ScdOver.Checked
			_RqStartSunday = _ChkB_SunD_Start.Checked : _RqJPHdr = _ChkB_RqJPHdr.Checked
			_FormCal._Cal.SundayStart = _RqStartSunday
			_FormCal._Cal.JapaneseHeader = _RqJPHdr
			' A new place only marks the stored weather as not valid; nothing is fetched here
			' unless weather was just switched on.
			If sender Is _TB_WeatherPlace Then
				_RqCity = _TB_WeatherPlace.Text.Trim
				_WeatherValid = False
			End If
			If _WeatherOn Then _Get_Weather()
			_Redraw()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

#End Region

#Region "予定・スポット・システム"

	''' <summary>
	''' Enabled states come first; past the _NoWork guard, each box is copied into its setting.
	''' </summary>
	Private Sub _System_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Scd.CheckedChanged, _ChkB_Reload.CheckedChanged,
			_ChkB_Spot.CheckedChanged, _ChkB_OvrCnt.CheckedChanged, _ChkB_Follow.CheckedChanged, _ChkB_Hiber.CheckedChanged, _ChkB_RqOffset.CheckedChanged,
			_ChkB_Conf.CheckedChanged, _ChkB_DownOnFail.CheckedChanged, _ChkB_Tray.CheckedChanged, _ChkB_Start_Voice.CheckedChanged,
			_RB_Near_Trans.CheckedChanged, _RB_Dis_Spot.CheckedChanged, _TB_Start_Voice.TextChanged
		Try
			_TB_Scd_Place.Enabled = _ChkB_Scd.Checked : _B_Scd_Place.Enabled = _ChkB_Scd.Checked
			_UD_Spot_Size.Enabled = _ChkB_Spot.Checked : _RB_Near_Trans.Enabled = _ChkB_Spot.Checked : _RB_Dis_Spot.Enabled = _ChkB_Spot.Checked
			' Following the cursor is offered only when _IsMultiDisp is True, and its delay only
			' while following is checked.
			_ChkB_Follow.Enabled = _IsMultiDisp : _UD_Delay.Enabled = _ChkB_Follow.Checked
			If _NoWork OrElse Not IsHandleCreated Then Exit Sub
			' Both changes are measured against the old settings before those are overwritten
			' below.
			Dim _ScdChanged As Boolean = _RqScd <> _ChkB_Scd.Checked
			Dim _OffsetChanged As Boolean = _RqOffset <> _ChkB_RqOffset.Checked
			_RqScd = _ChkB_Scd.Checked : _RqReloadScd = _ChkB_Reload.Checked
			' The spot is requested only when _SpotBack, _RqPosHold and _RqSizeHold are all True;
			' _SpotBack keeps the box's own state.
			_SpotBack = _ChkB_Spot.Checked : _RqSpot = _SpotBack AndAlso _RqPosHold AndAlso _RqSizeHold
			_RqOvrCnt = _ChkB_OvrCnt.Checked : _RqDisSpot = _RB_Dis_Spot.Checked
			_RqFollowCursor = _ChkB_Follow.Checked : _RqHiber = _ChkB_Hiber.Checked : _RqOffset = _ChkB_RqOffset.Checked
			_RqConf = _ChkB_Conf.Checked : _RqFailDown = _ChkB_DownOnFail.Checked : _RqTray = _ChkB_Tray.Checked
			_RqStartVoice = _ChkB_Start_Voice.Checked : _StartVoice = _TB_Start_Voice.Text
			' The schedule is reloaded, and the ticks rebuilt, only when their own box actually
			' flipped, not on every other box this handler covers.
			If _ScdChanged Then _Change_Scd()
			If _OffsetChanged Then
				_Make_Tick()
				_Redraw()
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>予定データベースを起動時と同じように探し直して読み込む</summary>
	Private Sub _Change_Scd()
		' _Find_DB runs first so the _DB reads that follow use the location it settles on; today's
		' schedule is read last.
		_Find_DB()
		_DB._Read_Item()
		_DB._Make_DftMemo()
		_Read_Holid()
		_DB._Read_Scd(Today)
	End Sub

	Private Sub _B_Scd_Place_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Scd_Place.Click
		Try
			' The folder dialog opens at the current schedule folder.
			_FB_Dlg.SelectedPath = _ScdDir
			If _FB_Dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
			_Set_Scd_Place(_FB_Dlg.SelectedPath)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _TB_Scd_Place_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles _TB_Scd_Place.DragEnter
		Try
			' A drop is accepted, as a copy, only when it carries files or folders and the
			' schedule is switched on.
			e.Effect = If(_ChkB_Scd.Checked AndAlso e.Data.GetDataPresent(DataFormats.FileDrop), DragDropEffects.Copy, DragDropEffects.None)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _TB_Scd_Place_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles _TB_Scd_Place.DragDrop
		Try
			' Only the first dropped path is used; a dropped file stands for the folder that holds
			' it, so dir\a.txt gives dir.
			Dim _Path As String = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())(0)
			If Not IO.Directory.Exists(_Path) Then _Path = IO.Path.GetDirectoryName(_Path)
			_Set_Scd_Place(_Path)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>
	''' Shared by the folder dialog and the drop: stores the folder, shows it in the box and reloads
	''' the schedule from it.
	''' </summary>
	Private Sub _Set_Scd_Place(ByVal _Dir As String)
		_ScdDir = _Dir
		_TB_Scd_Place.Text = _Dir
		_Change_Scd()
	End Sub

	Private Sub _UD_TomScd_DateTimeChanged(ByVal sender As Object, ByVal e As OzUD.DateTimeChangedEventArgs) Handles _UD_TomScd.DateTimeChanged
		Try
			If _NoWork OrElse Not IsHandleCreated Then Exit Sub
			' Stores the up-down's IntTime as the schedule read time; skipped while loading so the
			' value placed there is not echoed back.
			_ScdReadTime = _UD_TomScd.IntTime
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

#End Region

#Region "メッセージ"

	''' <summary>
	''' The full-screen settings of each message kind are usable only when that kind's full-screen
	''' radio is chosen; the second colour also needs that kind's gradient box.
	''' </summary>
	Private Sub _Msg_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _RB_Dialog_Scd.CheckedChanged, _RB_Full_Scd.CheckedChanged,
			_RB_Dialog_Timer.CheckedChanged, _RB_Full_Timer.CheckedChanged, _ChkB_GradMsg_Scd.CheckedChanged, _ChkB_GradMsg_Timer.CheckedChanged
		Try
			For Each _C As Control In {_B_Col_Msg_Scd1, _CbBx_Font_Msg_Scd, _GB_Style_Msg_Scd, _UD_Size_Msg_Scd, _UD_Speed_Msg_Scd, _ChkB_GradMsg_Scd}
				_C.Enabled = _RB_Full_Scd.Checked
			Next
			For Each _C As Control In {_B_Col_Msg_Timer1, _CbBx_Font_Msg_Timer, _GB_Style_Msg_Timer, _UD_Size_Msg_Timer, _UD_Speed_Msg_Timer, _ChkB_GradMsg_Timer}
				_C.Enabled = _RB_Full_Timer.Checked
			Next
			_B_Col_Msg_Scd2.Enabled = _RB_Full_Scd.Checked AndAlso _ChkB_GradMsg_Scd.Checked
			_B_Col_Msg_Timer2.Enabled = _RB_Full_Timer.Checked AndAlso _ChkB_GradMsg_Timer.Checked
			If _NoWork OrElse Not IsHandleCreated Then Exit Sub
			_RqMsg_Scd_Full = _RB_Full_Scd.Checked : _RqMsg_Timer_Full = _RB_Full_Timer.Checked
			_RqGradMsgScd = _ChkB_GradMsg_Scd.Checked : _RqGradMsgTimer = _ChkB_GradMsg_Timer.Checked
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>予定 (S) かタイマー (T) のメッセージの見本を出す</summary>
	Private Sub _B_Test_Msg_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Test_Msg_Scd.Click, _B_Test_Msg_Timer.Click
		Try
			' The speed and display-time up-downs have no change handler, so they are read here,
			' as OK reads them, and the sample uses the current values.
			_RqMsg_Scd_Full_Speed = CInt(_UD_Speed_Msg_Scd.Value) : _RqDispTime_Scd = CInt(_UD_DspTim_Msg_Scd.Value)
			_RqMsg_Timer_Full_Speed = CInt(_UD_Speed_Msg_Timer.Value) : _RqDispTime_Timer = CInt(_UD_DspTim_Msg_Timer.Value)
			_Make_Font()
			' The sender picks the kind, "S" for schedule and "T" for timer, which _Info gets as
			' its third argument with a sample text ending in the current HH:mm.
			Dim _Kind As String = If(sender Is _B_Test_Msg_Scd, "S", "T")
			_Info("", If(_Kind = "S", "予定", "タイマー") & "のメッセージのテストです " & Now.ToString("HH:mm"), _Kind)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

#End Region

#Region "音声・時報予告"

	Private Sub _Voice_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Voice.CheckedChanged, _ChkB_H24V.CheckedChanged,
			_ChkB_Message_Voice.CheckedChanged, _ChkB_Notice.CheckedChanged, _ChkB_Notice_At0.CheckedChanged
		Try
			If _NoWork OrElse Not IsHandleCreated Then Exit Sub
			' Only copies the boxes into their settings; nothing is spoken or redrawn here.
			_RqVoice = _ChkB_Voice.Checked : _Rq24HV = _ChkB_H24V.Checked : _RqMsg_Voice = _ChkB_Message_Voice.Checked
			_RqNoticeBell = _ChkB_Notice.Checked : _RqNotice0 = _ChkB_Notice_At0.Checked
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _B_Test_Voice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Test_Voice.Click
		Try
			' The slider value is capped at 100 before use, the same cap OK applies.
			_RqVoiceVol = Math.Min(100, _HSB_Voice.Value)
			_NIClk = True
			' The spoken time follows the offset the clock shows: with the offset on and
			' _RqOffsetTime 5, 10:00 is spoken as 10:05.
			_TalkTime(If(_RqOffset, Now.AddMinutes(_RqOffsetTime), Now), True)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _B_Test_Notice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Test_Notice.Click
		Try
			' The notice test uses the notice slider, capped at 100, and the real current time,
			' without any offset.
			_RqNoticeVol = Math.Min(100, _HSB_Notice.Value)
			_Notice_Time(False, True, Now)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

#End Region

#Region "休日・記念日・省略時メモ"

	Private Sub _B_OK_HoliD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_OK_HoliD.Click
		Try
			' Writes the edited holidays, reads them back and redraws so the display shows them.
			_DB._Write_HoliD_ToDB()
			_Read_Holid()
			_Redraw()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _TB_HolidayYear_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles _TB_HolidayYear.Leave
		Try
			' A non-numeric year becomes "0" before the holidays are read from the database.
			If Not IsNumeric(_TB_HolidayYear.Text) Then _TB_HolidayYear.Text = "0"
			_DB._Read_HoliD_ByDB()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _B_OK_SplD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_OK_SplD.Click
		Try
			_DB._Write_SpecialD_ToDB()
			_Read_Holid()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _B_OK_DftMemo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_OK_DftMemo.Click
		Try
			' The list is rebuilt from the box: each line is trimmed, blank lines are dropped,
			' duplicates are kept, then the list is written.
			_DftMemoList.Clear()
			For Each _Line As String In _TB_DftMemo.Lines
				If _Line.Trim <> "" Then _DftMemoList.Add(_Line.Trim)
			Next
			_DB._Write_DftMemo()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

#End Region

#Region "ReadMe 検索"

	''' <summary>次 (▼) か前 (▲) の一致を選ぶ。新しい語なら件数を出して履歴に足す</summary>
	Private Sub _Search(ByVal _Back As Boolean)
		Dim _Txt As String = _CbBx_Serch.Text
		If _Txt = "" Then Exit Sub
		' A word differing from _PrvSrch is counted from scratch; each search resumes after the
		' previous match, so matches do not overlap: "aa" counts 2 in "aaaa" and 1 in "aaa".
		If _Txt <> _PrvSrch Then
			_PrvSrch = _Txt
			_Fnd = 0
			Dim _P As Integer = _RTB_Readme.Text.IndexOf(_Txt)
			_1stFnd = _P
			Do While _P >= 0
				_Fnd += 1
				_P = _RTB_Readme.Text.IndexOf(_Txt, _P + _Txt.Length)
			Loop
			_L_Readme_Fnd.Text = _Fnd & "件見つかりました"
			_L_Readme_Fnd.Visible = True
			' _Tim_Fnd hides the count label again on its first tick.
			_Tim_Fnd.Start()
			If Not _CbBx_Serch.Items.Contains(_Txt) Then _CbBx_Serch.Items.Insert(0, _Txt)
			' A new word goes to the top of the history, and _Str 0 makes the next forward search
			' start at the beginning of the text.
			_Str = 0
		End If
		' With no match there is nothing to select.
		If _Fnd = 0 Then Exit Sub
		Dim _Pos As Integer
		If _Back Then
			' 選択中の一致より前を探し、無ければ最後の一致へ回る
			_Pos = If(_RTB_Readme.SelectionStart < 1, -1, _RTB_Readme.Text.LastIndexOf(_Txt, _RTB_Readme.SelectionStart - 1))
			If _Pos < 0 Then _Pos = _RTB_Readme.Text.LastIndexOf(_Txt)
		Else
			' A forward search starts at _Str, kept within the text length, and wraps to the first
			' match (_1stFnd) when nothing follows.
			_Pos = _RTB_Readme.Text.IndexOf(_Txt, Math.Min(_Str, _RTB_Readme.TextLength))
			If _Pos < 0 Then _Pos = _1stFnd
		End If
		' _Str moves past the selected match, so repeated forward searches step through the
		' matches in order.
		_Str = _Pos + _Txt.Length
		_RTB_Readme.Select(_Pos, _Txt.Length)
		_RTB_Readme.ScrollToCaret()
	End Sub

	Private Sub _B_Srch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Srch_Nxt.Click, _B_Srch_Prv.Click
		Try
			' The previous button searches backwards, the next button forwards.
			_Search(sender Is _B_Srch_Prv)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _CbBx_Serch_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _CbBx_Serch.KeyUp
		Try
			' Enter searches forward, Shift+Enter backward.
			If e.KeyCode = Keys.Enter Then _Search(e.Shift)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _CbBx_Serch_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _CbBx_Serch.TextChanged
		Try
			If _CbBx_Serch.Text = _PrvSrch Then Exit Sub
			' 新しい語は先頭から数え直す
			_PrvSrch = Nothing
			_L_Readme_Fnd.Visible = False
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _CbBx_Serch_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _CbBx_Serch.SelectedIndexChanged
		Try
			' Picking a history entry searches it at once; an entry equal to the current word is
			' ignored so the selection does not move.
			If _CbBx_Serch.SelectedIndex < 0 OrElse _CbBx_Serch.Text = _PrvSrch Then Exit Sub
			_Search(False)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _RTB_Readme_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _RTB_Readme.Click
		Try
			' クリックした所から探し直す
			_Str = _RTB_Readme.SelectionStart
			' With the selection cleared, a backward search starts from the clicked point rather
			' than from a selected match.
			_RTB_Readme.SelectionLength = 0
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _Tim_Fnd_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _Tim_Fnd.Tick
		Try
			_L_Readme_Fnd.Visible = False
			' One-shot: the timer is stopped on its first tick.
			_Tim_Fnd.Stop()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

#End Region
End Class
