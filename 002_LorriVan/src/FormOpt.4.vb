Partial Public Class FormOpt
    Inherits System.Windows.Forms.Form

#Region "Friend WithEvents 宣言"
#End Region

#Region "時報セット"

	''' <summary>名前で入れ子のチェックボックスを探す (日付 01-31、曜日 1-7、第n週)</summary>
	Private Function _Chk(ByVal _Name As String) As CheckBox
		' Controls.Find searches nested containers as well, and only the first match is used. If
		' no control has the name, indexing the empty result throws, and the calling handler's
		' Catch logs it.
		Return CType(Controls.Find(_Name, True)(0), CheckBox)
	End Function

	''' <summary>チェックされた番号のリスト (_ChkB_{fmt(n)}{suffix}, n = from..to)</summary>
	Private Function _ChkList(ByVal _Fmt As String, ByVal _From As Integer, ByVal _To As Integer) As List(Of Integer)
		' Builds control names from the format pattern and returns the checked numbers in
		' ascending order. For example, the pattern "_ChkB_{0:00}_Intv" with n = 5 gives
		' "_ChkB_05_Intv", so the 5 is added when that box is ticked.
		Dim _L As New List(Of Integer)
		For _N As Integer = _From To _To
			If _Chk(String.Format(_Fmt, _N)).Checked Then _L.Add(_N)
		Next
		Return _L
	End Function

	''' <summary>
	''' Reverse of _ChkList: every box in the range is written, so boxes whose number is missing
	''' from the list are cleared, and a Nothing list clears them all.
	''' </summary>
	Private Sub _SetChkList(ByVal _Fmt As String, ByVal _From As Integer, ByVal _To As Integer, ByVal _L As List(Of Integer))
		For _N As Integer = _From To _To
			_Chk(String.Format(_Fmt, _N)).Checked = _L IsNot Nothing AndAlso _L.Contains(_N)
		Next
	End Sub

	''' <summary>
	''' Copies the chosen interval set into the editors. _HoldIntv stops re-entry while they are
	''' filled, and a SelectedIndex of -1 (no selection) is ignored.
	''' </summary>
	Private Sub _CbBx_Intv_Set_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _CbBx_Intv_Set.SelectedIndexChanged
		Try
			If _HoldIntv OrElse _CbBx_Intv_Set.SelectedIndex < 0 Then Exit Sub
			_HoldIntv = True
			_SelIntv = _CbBx_Intv_Set.SelectedIndex
			Dim _Set As _IntvSet = _IntvSetList(_SelIntv)
			_TB_Title_Intv.Text = _Set._Name
			_ChkB_Enable_Intv.Checked = _Set._Enable
			_ChkB_Mute.Checked = _Set._Mute
			' _Nop stops _UD_Intv_Time_Changed from applying its start/end clamp between the two
			' assignments, so the stored pair is shown unchanged.
			_Nop = True
			_UD_ST_Intv.IntTime = _Set._ST
			_UD_ET_Intv.IntTime = _Set._ET
			_Nop = False
			_UD_Intv.Value = _Set._Intv
			_ChkB_Holiday_Intv.Checked = _Set._EnbHoliDay
			_ChkB_Weekday_Intv.Checked = _Set._EnbWeekDay
			_ChkB_LastDay_Intv.Checked = _Set._EnbLastDay
			_ChkB_Enable_DoW_Intv.Checked = _Set._EnbDoW
			_ChkB_Enable_Day_Intv.Checked = _Set._EnbDays
			' Day-of-week boxes are numbered without padding (Y_1..Y_7), while day-of-month boxes
			' use two digits (01..31).
			_SetChkList("_ChkB_Y_{0}_Intv", 1, 7, _Set._DoW)
			_SetChkList("_ChkB_{0:00}_Intv", 1, 31, _Set._Days)
		Catch ex As Exception
			_LogOut(ex)
		Finally
			' The guard is released in Finally, so a failed load does not leave later selections
			' blocked.
			_HoldIntv = False
		End Try
	End Sub

	''' <summary>表示中のセットを保存する (題名が新しければ新しいセット)</summary>
	Private Sub _B_Upd_Intv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Upd_Intv.Click
		Try
			' A blank or whitespace-only title saves nothing.
			If _TB_Title_Intv.Text.Trim = "" Then Exit Sub
			' The interval is forced to at least 1, so an up-down value of 0 is stored as 1.
			Dim _Set As New _IntvSet With {._Name = _TB_Title_Intv.Text.Trim, ._Enable = _ChkB_Enable_Intv.Checked, ._Mute = _ChkB_Mute.Checked,
				._ST = _UD_ST_Intv.IntTime, ._ET = _UD_ET_Intv.IntTime, ._Intv = Math.Max(1, CInt(_UD_Intv.Value)),
				._EnbHoliDay = _ChkB_Holiday_Intv.Checked, ._EnbWeekDay = _ChkB_Weekday_Intv.Checked, ._EnbLastDay = _ChkB_LastDay_Intv.Checked,
				._EnbDoW = _ChkB_Enable_DoW_Intv.Checked, ._DoW = _ChkList("_ChkB_Y_{0}_Intv", 1, 7),
				._EnbDays = _ChkB_Enable_Day_Intv.Checked, ._Days = _ChkList("_ChkB_{0:00}_Intv", 1, 31)}
			' The trimmed title is the key. A matching name replaces that entry in place, and a
			' new name is appended at the end.
			Dim _Idx As Integer = _IntvSetList.FindIndex(Function(s) s._Name = _Set._Name)
			If _Idx < 0 Then
				_IntvSetList.Add(_Set)
				_Idx = _IntvSetList.Count - 1
			Else
				_IntvSetList(_Idx) = _Set
			End If
			' The set is written out, then the combo box and the tick schedule are rebuilt from
			' the updated list. Reselecting _Idx last points the combo box at the entry just
			' saved, whether it was appended or replaced.
			_Write_Intv()
			_Make_IntvCbBx()
			_Make_Tick()
			_CbBx_Intv_Set.SelectedIndex = _Idx
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _B_Del_Intv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Del_Intv.Click
		Try
			If _CbBx_Intv_Set.SelectedIndex < 0 Then Exit Sub
			' The combo box index is used directly as the list index, as in the update handler, so
			' the combo box items must stay in _IntvSetList order.
			_IntvSetList.RemoveAt(_CbBx_Intv_Set.SelectedIndex)
			_Write_Intv()
			_Make_IntvCbBx()
			_Make_Tick()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>
	''' Only the two enable boxes decide the result: day-of-week boxes follow the day-of-week switch
	''' and day-of-month boxes follow the days switch. Changes to the other boxes simply re-run the
	''' same update. Calls made before the form's handle exists are skipped.
	''' </summary>
	Private Sub _Intv_Limit_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Enable_DoW_Intv.CheckedChanged,
			_ChkB_Enable_Day_Intv.CheckedChanged, _ChkB_Holiday_Intv.CheckedChanged, _ChkB_Weekday_Intv.CheckedChanged, _ChkB_LastDay_Intv.CheckedChanged
		Try
			If Not IsHandleCreated Then Exit Sub
			For _N As Integer = 1 To 7
				_Chk("_ChkB_Y_" & _N & "_Intv").Enabled = _ChkB_Enable_DoW_Intv.Checked
			Next
			For _N As Integer = 1 To 31
				_Chk("_ChkB_" & _N.ToString("00") & "_Intv").Enabled = _ChkB_Enable_Day_Intv.Checked
			Next
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>開始が終了の後にならないようにする (FormScd と同じ)</summary>
	Private Sub _UD_Intv_Time_Changed(ByVal sender As Object, ByVal e As OzUD.DateTimeChangedEventArgs) Handles _UD_ST_Intv.DateTimeChanged, _UD_ET_Intv.DateTimeChanged
		Try
			' Nothing happens while _Nop is set or while start ≤ end. Otherwise the control that
			' did not change is moved to match the one that did. For example, if start is raised
			' to 1000 while end is 900, end becomes 1000; if end is lowered to 800 while start is
			' 1000, start becomes 800.
			If _Nop OrElse _UD_ST_Intv.IntTime <= _UD_ET_Intv.IntTime Then Exit Sub
			' Set around the correcting assignment so that assignment's own change event returns
			' at once.
			_Nop = True
			If sender Is _UD_ST_Intv Then _UD_ET_Intv.IntTime = _UD_ST_Intv.IntTime Else _UD_ST_Intv.IntTime = _UD_ET_Intv.IntTime
			_Nop = False
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _CMS_Intv_Opening(ByVal sender As Object, ByVal e As ComponentModel.CancelEventArgs) Handles _CMS_Intv.Opening
		Try
			' The preset menu does not open while the interval up-down is disabled.
			e.Cancel = Not _UD_Intv.Enabled
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>プリセット: N分毎 / 1時間毎</summary>
	Private Sub _MI_Intv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _MI_01.Click, _MI_02.Click, _MI_03.Click, _MI_04.Click,
			_MI_05.Click, _MI_10.Click, _MI_15.Click, _MI_20.Click, _MI_30.Click, _MI_60.Click
		Try
			' The value comes from the menu item's name after its first four characters: "_MI_15"
			' gives "15", which is 15, and "_MI_01" gives 1.
			_UD_Intv.Value = CInt(CType(sender, ToolStripItem).Name.Substring(4))
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

#End Region

#Region "タスクセット"

	''' <summary>
	''' Fills the task editors from the selected set, guarded by _HoldTask in the same way as the
	''' interval set.
	''' </summary>
	Private Sub _CbBx_Task_Set_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _CbBx_Task_Set.SelectedIndexChanged
		Try
			If _HoldTask OrElse _CbBx_Task_Set.SelectedIndex < 0 Then Exit Sub
			_HoldTask = True
			_SelTask = _CbBx_Task_Set.SelectedIndex
			Dim _Set As _TaskSet = _TaskSetList(_SelTask)
			_TB_Title_Task.Text = _Set._Name
			_ChkB_Enable_Task.Checked = _Set._Enable
			_UD_ST_Task.IntTime = _Set._ST
			_L_Done.Visible = _Set._Done
			_ChkB_Holiday_Task.Checked = _Set._EnbHoliDay
			_ChkB_Weekday_Task.Checked = _Set._EnbWeekDay
			_ChkB_LastDay_Task.Checked = _Set._EnbLastDay
			_ChkB_Enable_DoW_Task.Checked = _Set._EnbDoW
			_ChkB_Enable_Day_Task.Checked = _Set._EnbDays
			_SetChkList("_ChkB_Y_{0}_Task", 1, 7, _Set._DoW)
			' Week-number boxes (_ChkB_W1.._ChkB_W5) carry no _Task suffix.
			_SetChkList("_ChkB_W{0}", 1, 5, _Set._DoW_WeekNum)
			_SetChkList("_ChkB_{0:00}_Task", 1, 31, _Set._Days)
			' Assigning SelectedValue runs the action handler while _HoldTask is True, so it only
			' updates which fields are enabled. _SelActTask is then set to the loaded action, so
			' later user changes are compared against it. Setting the data text afterwards keeps
			' the stored data from being cleared.
			_CbBx_Act_Task.SelectedValue = _Set._Act
			_SelActTask = _Set._Act
			_TB_Data_Task.Text = _Set._ActData
		Catch ex As Exception
			_LogOut(ex)
		Finally
			_HoldTask = False
		End Try
	End Sub

	Private Sub _B_Upd_Task_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Upd_Task.Click
		Try
			' Blank titles are ignored; otherwise the same name-keyed append-or-replace as the
			' interval sets follows.
			If _TB_Title_Task.Text.Trim = "" Then Exit Sub
			Dim _Set As New _TaskSet With {._Name = _TB_Title_Task.Text.Trim, ._Enable = _ChkB_Enable_Task.Checked, ._ST = _UD_ST_Task.IntTime,
				._EnbHoliDay = _ChkB_Holiday_Task.Checked, ._EnbWeekDay = _ChkB_Weekday_Task.Checked, ._EnbLastDay = _ChkB_LastDay_Task.Checked,
				._EnbDoW = _ChkB_Enable_DoW_Task.Checked, ._DoW = _ChkList("_ChkB_Y_{0}_Task", 1, 7), ._DoW_WeekNum = _ChkList("_ChkB_W{0}", 1, 5),
				._EnbDays = _ChkB_Enable_Day_Task.Checked, ._Days = _ChkList("_ChkB_{0:00}_Task", 1, 31),
				._Act = CInt(_CbBx_Act_Task.SelectedValue), ._ActData = _TB_Data_Task.Text}
			' 平日と曜日指定で曜日が無ければ月初めの平日
			_Set._Enb1stWeekDay = _Set._EnbWeekDay AndAlso _Set._EnbDoW AndAlso _Set._DoW.Count = 0
			Dim _Idx As Integer = _TaskSetList.FindIndex(Function(s) s._Name = _Set._Name)
			If _Idx < 0 Then
				_TaskSetList.Add(_Set)
				_Idx = _TaskSetList.Count - 1
			Else
				' The existing entry's done flag is carried over, so editing a task does not reset
				' it; a new task keeps the default.
				_Set._Done = _TaskSetList(_Idx)._Done
				_TaskSetList(_Idx) = _Set
			End If
			_Write_Task()
			_Make_TaskCbBx()
			_CbBx_Task_Set.SelectedIndex = _Idx
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _B_Del_Task_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Del_Task.Click
		Try
			If _CbBx_Task_Set.SelectedIndex < 0 Then Exit Sub
			' Removes by combo box index, which again relies on the combo box items following
			' _TaskSetList order.
			_TaskSetList.RemoveAt(_CbBx_Task_Set.SelectedIndex)
			_Write_Task()
			_Make_TaskCbBx()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>
	''' Same enabling rule as the interval page, except that the week-number boxes also follow the
	''' day-of-week switch.
	''' </summary>
	Private Sub _Task_Limit_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Enable_Task.CheckedChanged, _ChkB_Enable_DoW_Task.CheckedChanged,
			_ChkB_Enable_Day_Task.CheckedChanged, _ChkB_Holiday_Task.CheckedChanged, _ChkB_Weekday_Task.CheckedChanged, _ChkB_LastDay_Task.CheckedChanged
		Try
			If Not IsHandleCreated Then Exit Sub
			For _N As Integer = 1 To 7
				_Chk("_ChkB_Y_" & _N & "_Task").Enabled = _ChkB_Enable_DoW_Task.Checked
			Next
			For _N As Integer = 1 To 5
				_Chk("_ChkB_W" & _N).Enabled = _ChkB_Enable_DoW_Task.Checked
			Next
			For _N As Integer = 1 To 31
				_Chk("_ChkB_" & _N.ToString("00") & "_Task").Enabled = _ChkB_Enable_Day_Task.Checked
			Next
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>データを取る動作 (2 ファイル/URL, 3 メッセージ, 8 復帰時刻) だけデータ欄を使う</summary>
	Private Sub _CbBx_Act_Task_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _CbBx_Act_Task.SelectedIndexChanged
		Try
			' A missing or non-numeric SelectedValue is ignored.
			If _CbBx_Act_Task.SelectedValue Is Nothing OrElse Not IsNumeric(_CbBx_Act_Task.SelectedValue) Then Exit Sub
			Dim _Act As Integer = CInt(_CbBx_Act_Task.SelectedValue)
			' The enabled state is updated before the hold check, so it also matches the action
			' shown when a set is loaded.
			_TB_Data_Task.Enabled = (_Act = 2 OrElse _Act = 3 OrElse _Act = 8)
			_B_Folder_Act_Task.Enabled = (_Act = 2)
			' The data is kept while loading or when the same action is chosen again. Choosing a
			' different action resets it: action 8 gets the current time as "HH:mm" (for example
			' 14:05), and every other action gets an empty string.
			If _HoldTask OrElse _Act = _SelActTask Then Exit Sub
			_SelActTask = _Act
			_TB_Data_Task.Text = If(_Act = 8, Now.ToString("HH:mm"), "")
			If _Act = 1 AndAlso _PlayList.Count = 0 Then MsgBox("プレイリストがありません")
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _B_Folder_Act_Task_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Folder_Act_Task.Click
		Try
			' The path is only replaced when the dialog returns OK.
			If _OF_Dlg.ShowDialog(Me) = DialogResult.OK Then _TB_Data_Task.Text = _OF_Dlg.FileName
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _TB_Data_Task_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles _TB_Data_Task.DragEnter
		Try
			' URL formats are checked before FileDrop. The result is kept in _DropURL because the
			' DragDrop handler reads it to decide how to take the data.
			If e.Data.GetDataPresent("UniformResourceLocator") OrElse e.Data.GetDataPresent("UniformResourceLocatorW") Then
				e.Effect = DragDropEffects.Copy
				_DropURL = True
			ElseIf e.Data.GetDataPresent(DataFormats.FileDrop) Then
				e.Effect = DragDropEffects.Copy
				_DropURL = False
			Else
				e.Effect = DragDropEffects.None
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _TB_Data_Task_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles _TB_Data_Task.DragDrop
		Try
			If _DropURL Then
				' A URL is read through the plain-text format, and the flag is reset for the next
				' drag.
				_TB_Data_Task.Text = e.Data.GetData(DataFormats.Text).ToString
				_DropURL = False
			Else
				' Only the first of several dropped files is used.
				_TB_Data_Task.Text = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())(0)
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

#End Region

#Region "平日・週の開始"

	''' <summary>
	''' Rebuilds _WeekdayList and _StartOfWeek from the seven checkboxes and radio buttons. Indexes
	''' run Sun=0 to Sat=6, so ticking Mon adds 1. The schedule is then rebuilt from the new values.
	''' </summary>
	Private Sub _BaseWeekday_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_BaseWeekday_Task_Sun.CheckedChanged,
			_ChkB_BaseWeekday_Task_Mon.CheckedChanged, _ChkB_BaseWeekday_Task_Tue.CheckedChanged, _ChkB_BaseWeekday_Task_Wed.CheckedChanged,
			_ChkB_BaseWeekday_Task_Thu.CheckedChanged, _ChkB_BaseWeekday_Task_Fri.CheckedChanged, _ChkB_BaseWeekday_Task_Sat.CheckedChanged,
			_RB_BaseWeekday_Task_Sun.CheckedChanged, _RB_BaseWeekday_Task_Mon.CheckedChanged, _RB_BaseWeekday_Task_Tue.CheckedChanged,
			_RB_BaseWeekday_Task_Wed.CheckedChanged, _RB_BaseWeekday_Task_Thu.CheckedChanged, _RB_BaseWeekday_Task_Fri.CheckedChanged,
			_RB_BaseWeekday_Task_Sat.CheckedChanged
		Try
			If Not IsHandleCreated Then Exit Sub
			If _NoWork OrElse Not IsHandleCreated Then Exit Sub
			Dim _Days() As String = {"Sun", "Mon", "Tue", "Wed", "Thu", "Fri", "Sat"}
			' The list is cleared first, so it holds exactly the boxes that are ticked now. If no
			' radio button is checked, _StartOfWeek keeps its previous value.
			_WeekdayList.Clear()
			For _I As Integer = 0 To 6
				If _Chk("_ChkB_BaseWeekday_Task_" & _Days(_I)).Checked Then _WeekdayList.Add(_I)
				' Radio buttons are looked up directly because _Chk casts its result to CheckBox.
				If CType(Controls.Find("_RB_BaseWeekday_Task_" & _Days(_I), True)(0), RadioButton).Checked Then _StartOfWeek = _I
			Next
			_Make_Tick()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

#End Region

#Region "アラーム・MP3・プレイリスト"

	Private Sub _MP3_Option_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Rand_Play.CheckedChanged, _ChkB_Limit.CheckedChanged
		Try
			' The maximum-plays field follows the limit box before the guard, so the UI reacts
			' even when the options are not being stored.
			_UD_Max_Play.Enabled = _ChkB_Limit.Checked
			If _NoWork OrElse Not IsHandleCreated Then Exit Sub
			_RqRandam = _ChkB_Rand_Play.Checked
			_RqPlayLimit = _ChkB_Limit.Checked
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>アラーム音を音量1か2で鳴らす。鳴っている時は止める</summary>
	Private Sub _B_Test_Alarm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Test_Alarm1.Click, _B_Test_Alarm2.Click
		Try
			' A click while the alarm is sounding only stops it.
			If _InAlarm Then
				_Stop_Alarm()
				Exit Sub
			End If
			_TestAlarm = True
			' The volume comes from whichever button's scroll bar sent the click and is capped at
			' 100; for example, a scroll value of 120 plays at 100.
			_WMP_Alarm.settings.volume = Math.Min(100, If(sender Is _B_Test_Alarm1, _HSB_Alarm1.Value, _HSB_Alarm2.Value))
			_Play_Alarm_Sub()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _TV1_OzDirectoryChanged(ByVal sender As Object, ByVal e As OzDirTV.OzDirectoryChangedEventArgs) Handles _TV1.OzDirectoryChanged
		Try
			' When the selected node is a link, its target directory is listed instead.
			Dim _Dir As String = If(e.DirectoryLink, e.LinkDirectory, e.SelectedDirectory)
			_L_SrcDir.Text = _Dir
			' The list is cleared before reading, so an unreadable directory leaves it empty, and
			' the exception is logged.
			_LB_File.Items.Clear()
			For Each _F As String In IO.Directory.GetFiles(_Dir).OrderBy(Function(f) f)
				' Extensions are lowercased, so ".MP3" also matches; files are added in the sorted
				' order of their full paths.
				If IO.Path.GetExtension(_F).ToLower = ".mp3" Then _LB_File.Items.Add(_F)
			Next
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _PlayList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Add_Item.Click, _B_Remove_Item.Click, _B_Sel_All.Click,
			_B_ReMake.Click, _B_Play_Up.Click, _B_Play_Down.Click, _B_Stop_Play.Click, _B_Upd_PlayList.Click
		Try
			' The lower list's selection is read once, before any case changes the lists.
			Dim _I As Integer = _LB_Sel.SelectedIndex
			Select Case CType(sender, Button).Name
				Case "_B_Add_Item"      ' 選んだファイルを足す
					For Each _F As Object In _LB_File.SelectedItems
						' Files already in the lower list are not added twice.
						If Not _LB_Sel.Items.Contains(_F) Then _LB_Sel.Items.Add(_F)
					Next
				Case "_B_Remove_Item"
					If _I >= 0 Then _LB_Sel.Items.RemoveAt(_I)
				Case "_B_Sel_All"
					For _J As Integer = 0 To _LB_File.Items.Count - 1
						_LB_File.SetSelected(_J, True)
					Next
				Case "_B_ReMake"        ' 保存したプレイリストを読み直す
					_Read_PlayList()
				Case "_B_Play_Up"       ' 上の一覧で選んだファイルを再生
					If _LB_File.SelectedItem IsNot Nothing Then _Exc_Pgm(_LB_File.SelectedItem.ToString)
				Case "_B_Play_Down"     ' 下の一覧で選んだ曲を再生
					If _I >= 0 Then _Exc_Pgm(_LB_Sel.Items(_I).ToString)
				Case "_B_Stop_Play"
					_Stop_Play()
				Case "_B_Upd_PlayList"
					_PlayList.Clear()
					For Each _F As Object In _LB_Sel.Items
						' The stored playlist is rebuilt in the lower list's display order, with
						' each entry added with False. The play position then returns to the start
						' before the list is written.
						_PlayList.Add(_F.ToString, False)
					Next
					_PlayListPos = 0
					_Write_PlayList()
			End Select
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _LB_Sel_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _LB_Sel.SelectedIndexChanged, _LB_File.SelectedIndexChanged
		Try
			' The remove and play buttons are enabled only while their list has a selection.
			_B_Remove_Item.Enabled = _LB_Sel.SelectedIndex >= 0
			_B_Play_Up.Enabled = _LB_File.SelectedIndex >= 0
			_B_Play_Down.Enabled = _LB_Sel.SelectedIndex >= 0
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

#End Region
End Class
