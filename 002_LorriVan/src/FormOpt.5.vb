Partial Public Class FormOpt
    Inherits System.Windows.Forms.Form


#Region "ライフサイクル"

	''' <summary>
	''' Fills the font, hatch and action lists, sets the era samples, loads the settings into the
	''' controls and updates dependent controls; _NoWork stays True throughout, so change handlers
	''' fired by loading only adjust enabled states and do not write settings or redraw.
	''' </summary>
	Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
		Try
			_NoWork = True
			Me.Text = _VerStr & " 設定"
			' フォント一覧 (各フォントの書体で描く)
			Dim _Names() As String = FontFamily.Families.Select(Function(f) f.Name).ToArray()
			' Every font box gets all installed family names and draws them through
			' _CbBx_Font_DrawItem.
			For Each _CbBx As ComboBox In {_CbBx_Font_Date, _CbBx_Font_Time, _CbBx_Font_Weather, _CbBx_Font_Msg_Scd, _CbBx_Font_Msg_Timer}
				_CbBx.Items.AddRange(_Names)
				AddHandler _CbBx.DrawItem, AddressOf _CbBx_Font_DrawItem
			Next
			AddHandler _TC.DrawItem, AddressOf _TC_DrawItem
			' ハッチングの種類 (名前で保存される)
			_CbBx_Hatch.Items.AddRange([Enum].GetNames(GetType(Drawing2D.HatchStyle)).Distinct().ToArray())
			' タスクの動作 (_GetAct の名前)
			_CbBx_Act_Task.AddRange([Enum].GetValues(GetType(_BeginAction)).Cast(Of _BeginAction).Select(Function(a) CInt(a) & "," & a.ToString).ToArray())
			' 時報の間隔のプリセット
			_UD_Intv.ContextMenuStrip = _CMS_Intv
			' 元号表示の見本
			_ChkB_Gen.Text = "R" & (Today.Year - 2018).ToString("00")
			' Both era samples show Today.Year minus 2018 as two digits: a difference of 7 gives
			' R07 and 令07.
			_ChkB_GenJ.Text = "令" & (Today.Year - 2018).ToString("00")
			' _SetValue fills the controls first; the two limit handlers then run with Nothing
			' arguments so their dependent controls match the loaded values.
			_SetValue()
			_Intv_Limit_Changed(Nothing, Nothing)
			_Task_Limit_Changed(Nothing, Nothing)
			' 動作の一覧ができたので、先に選ばれたタスク (ドロップで足したもの) を表示し直す
			_CbBx_Task_Set_SelectedIndexChanged(Nothing, Nothing)
		Catch ex As Exception
			_LogOut(ex)
		Finally
			' Finally clears _NoWork even when loading fails, so later edits are not ignored.
			_NoWork = False
		End Try
	End Sub

	Private Sub Me_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
		Try
			' 初回だけ、画面の外ならば主画面の中央に置く
			If _First Then Exit Sub
			' _First marks that the check ran; later showings leave the form where it was.
			_First = True
			' If the top-left corner lies in no display rectangle, the form is centred on the
			' first display: a 1920x1080 display at 0,0 and a 600x400 form give 660,340. With no
			' displays listed nothing moves.
			If Not _DispRectList.Any(Function(r) r.Contains(Location)) AndAlso _DispRectList.Count > 0 Then
				Location = New Point(_DispRectList(0).X + (_DispRectList(0).Width - Width) \ 2, _DispRectList(0).Y + (_DispRectList(0).Height - Height) \ 2)
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub Me_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
		Try
			If Me.Visible Then
				' _SubFormCnt counts the sub forms shown; this form's clock timer runs only while
				' it is visible.
				_SubFormCnt = _SubFormCnt + 1
				_SubFormVisible = True
				_Tim_Now.Start()
			Else
				_Tim_Now.Stop()
				_SubFormCnt = _SubFormCnt - 1
				' The shared flag is cleared only when the count drops to zero and the main form
				' is visible.
				If _FormMain.Visible AndAlso _SubFormCnt = 0 Then
					_SubFormVisible = False
				End If
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub Me_LocationChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LocationChanged
		Try
			' Positions are stored only while visible, so a move made while hidden does not
			' replace the saved location.
			If Not Visible Then Exit Sub
			_OptLocX = Location.X
			_OptLocY = Location.Y
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _Tim_Now_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _Tim_Now.Tick
		Try
			' Shows the clock's time, shifted by _RqOffsetTime minutes when the offset is on.
			Dim _Now As Date = If(_RqOffset, Now.AddMinutes(_RqOffsetTime), Now)
			_L_Now_D.Text = _Now.ToString("MM/dd")
			_L_Now_T.Text = _Now.ToString("HH:mm:ss")
			' The scale slider holds hundredths: 125 shows 1.25, 100 shows 1.0.
			_L_Scale.Text = (_TrB_Scale.Value / 100).ToString("0.0#")
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>タブの見出しを描く (OwnerDrawFixed)</summary>
	Private Sub _TC_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs)
		Try
			' The selected tab gets a window-coloured background and blue centred text; the others
			' get the control colour and black.
			Dim _Sel As Boolean = (e.Index = _TC.SelectedIndex)
			e.Graphics.FillRectangle(If(_Sel, SystemBrushes.Window, SystemBrushes.Control), e.Bounds)
			TextRenderer.DrawText(e.Graphics, _TC.TabPages(e.Index).Text, _TC.Font, e.Bounds, If(_Sel, Color.Blue, Color.Black),
								  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>フォント名をそのフォントで描く (OwnerDrawFixed)</summary>
	Private Sub _CbBx_Font_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs)
		Try
			e.DrawBackground()
			' Index is -1 when there is no item to draw; the background is still painted.
			If e.Index < 0 Then Exit Sub
			Dim _Name As String = CType(sender, ComboBox).Items(e.Index).ToString
			' Each entry is drawn in its own family at the list's size, and that font is disposed
			' after the draw.
			Using _Font As New Font(_Name, e.Font.Size)
				TextRenderer.DrawText(e.Graphics, _Name, _Font, e.Bounds, e.ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
			End Using
			e.DrawFocusRectangle()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

#End Region

#Region "OK・閉じる"

	''' <summary>ハンドラの無い数値を設定に取り込み、描き直して LorriVan.txt に書く</summary>
	Private Sub _B_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_OK.Click
		Try
			' Numeric controls without change handlers are read only here; each volume is capped
			' at 100.
			_RqVoiceVol = Math.Min(_HSB_Voice.Value, 100)
			_RqNoticeVol = Math.Min(_HSB_Notice.Value, 100)
			_RqMP3Vol = Math.Min(_HSB_MP3.Value, 100)
			_RqAlarmVol1 = Math.Min(_HSB_Alarm1.Value, 100)
			_RqAlarmVol2 = Math.Min(_HSB_Alarm2.Value, 100)
			_DftIntv = CInt(_UD_Dft_Intv.Value) : _AlarmLimit = CInt(_UD_Max_Alarm.Value) : _PlayLimit = CInt(_UD_Max_Play.Value)
			_RqConfTime = CInt(_UD_ConfTime.Value) : _FixTime = CInt(_UD_Fix_Timer.Value) : _FollowDelayTime = CInt(_UD_Delay.Value)
			_RqOffsetTime = CInt(_UD_RqOffset.Value) : _SpotSize = CInt(_UD_Spot_Size.Value) : _RqOverTime = CInt(_UD_OverTime.Value)
			_RqCalOpa = CInt(_UD_Cal_Opa.Value)
			_RqMsg_Scd_Full_Speed = CInt(_UD_Speed_Msg_Scd.Value) : _RqDispTime_Scd = CInt(_UD_DspTim_Msg_Scd.Value)
			_RqMsg_Timer_Full_Speed = CInt(_UD_Speed_Msg_Timer.Value) : _RqDispTime_Timer = CInt(_UD_DspTim_Msg_Timer.Value)
			_RqScale = CSng(_TrB_Scale.Value / 100)
			' The current item's position offset is saved only when an item is selected in the
			' list.
			If _CbBx_ModItem.SelectedIndex >= 0 Then _PosMod(_CurDspItem) = New Point(CInt(_UD_ModH.Value), CInt(_UD_ModV.Value))
			_Make_Font()
			' Minutes and seconds become milliseconds, multiplied as Long: _AlarmLimit 5 gives
			' 300000, _FollowDelayTime 3 gives 3000.
			_TAlarmInt = _AlarmLimit * 60000L : _TDelayInt = _FollowDelayTime * 1000L
			' The new values go to the players and the calendar before the ticks are rebuilt, the
			' clock redrawn and the settings written; the form is then hidden, not closed, so the
			' same instance can be shown again.
			_WMP_Alarm.settings.volume = _RqAlarmVol1
			_WMP_MP3.settings.volume = _RqMP3Vol
			_FormCal._Cal.SundayStart = _RqStartSunday
			_FormCal._Cal.JapaneseHeader = _RqJPHdr
			_FormCal._Cal.Opacity = CShort(_RqCalOpa)
			_Make_Tick()
			_Redraw()
			_Write_Ini()
			Hide()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _B_Cnl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Cnl.Click
		Try
			' Only hides: values already copied by the change handlers stay in effect, while those
			' read only by OK are not taken.
			Hide()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _Redraw()
		' Pens are rebuilt before _Dsp so the display uses the current colours.
		_Make_Pen()
		_Dsp()
	End Sub

	''' <summary>フォント名・大きさ・太字・斜体の各コントロールからフォントを作り直す</summary>
	Private Sub _Make_Font()
		' Each font is rebuilt from its own four controls, with the previous font as the fallback
		' family.
		_FontDate = _GetFont(_CbBx_Font_Date, _UD_Size_Date, _ChkB_Bold_Date, _ChkB_Ita_Date, _FontDate)
		_FontTime = _GetFont(_CbBx_Font_Time, _UD_Size_Time, _ChkB_Bold_Time, _ChkB_Ita_Time, _FontTime)
		_FontWeather = _GetFont(_CbBx_Font_Weather, _UD_Size_Weather, _ChkB_Bold_Weather, _ChkB_Ita_Weather, _FontWeather)
		_FontMsg_Scd = _GetFont(_CbBx_Font_Msg_Scd, _UD_Size_Msg_Scd, _ChkB_Bold_Msg_Scd, _ChkB_Ita_Msg_Scd, _FontMsg_Scd)
		_FontMsg_Timer = _GetFont(_CbBx_Font_Msg_Timer, _UD_Size_Msg_Timer, _ChkB_Bold_Msg_Timer, _ChkB_Ita_Msg_Timer, _FontMsg_Timer)
	End Sub

	Private Function _GetFont(ByVal _CbBx As ComboBox, ByVal _UD As OzUD.OzUD, ByVal _Bold As CheckBox, ByVal _Ita As CheckBox, ByVal _Old As Font) As Font
		' Bold and italic combine with Or, so both checked gives Bold Or Italic.
		Dim _Style As FontStyle = If(_Bold.Checked, FontStyle.Bold, FontStyle.Regular) Or If(_Ita.Checked, FontStyle.Italic, FontStyle.Regular)
		' An empty name keeps the old family; the size is raised to at least 1, so 0 becomes 1,
		' since Font rejects a size of zero.
		Return New Font(If(_CbBx.Text = "", _Old.FontFamily.Name, _CbBx.Text), CSng(Math.Max(_UD.Value, 1)), _Style)
	End Function

#End Region

#Region "色・フォント"

	Private Sub _B_Col_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _B_Col_Border.Click, _B_Col_Center.Click, _B_Col_Date.Click,
			_B_Col_Hatch_A_In.Click, _B_Col_Hatch_A_Out.Click, _B_Col_Hatch_D_Btm.Click, _B_Col_Hatch_D_Top.Click, _B_Col_Long.Click, _B_Col_Mark1.Click,
			_B_Col_Mark12.Click, _B_Col_Mark3.Click, _B_Col_Mark6.Click, _B_Col_Msg_Scd1.Click, _B_Col_Msg_Scd2.Click, _B_Col_Msg_Timer1.Click,
			_B_Col_Msg_Timer2.Click, _B_Col_Sec.Click, _B_Col_Shadow.Click, _B_Col_Short.Click, _B_Col_Time.Click, _B_Col_Weather.Click
		Try
			' The button's BackColor is both the dialog's starting colour and the shown value; the
			' Select maps the button's name to its setting field, so each colour button needs its
			' own Case.
			Dim _B As Button = CType(sender, Button)
			_Col_Dlg.Color = _B.BackColor
			If _Col_Dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
			_B.BackColor = _Col_Dlg.Color
			Select Case _B.Name
				Case "_B_Col_Border" : _Col_Border = _B.BackColor
				Case "_B_Col_Center" : _Col_Center = _B.BackColor
				Case "_B_Col_Date" : _Col_Date = _B.BackColor
				Case "_B_Col_Hatch_A_In" : _Col_Hat_A_In = _B.BackColor
				Case "_B_Col_Hatch_A_Out" : _Col_Hat_A_Out = _B.BackColor
				Case "_B_Col_Hatch_D_Btm" : _Col_Hat_D_Btm = _B.BackColor
				Case "_B_Col_Hatch_D_Top" : _Col_Hat_D_Top = _B.BackColor
				Case "_B_Col_Long" : _Col_Long = _B.BackColor
				Case "_B_Col_Mark1" : _Col_Mark1 = _B.BackColor
				Case "_B_Col_Mark12" : _Col_Mark12 = _B.BackColor
				Case "_B_Col_Mark3" : _Col_Mark3 = _B.BackColor
				Case "_B_Col_Mark6" : _Col_Mark6 = _B.BackColor
				Case "_B_Col_Msg_Scd1" : _Col_Message_Scd1 = _B.BackColor
				Case "_B_Col_Msg_Scd2" : _Col_Message_Scd2 = _B.BackColor
				Case "_B_Col_Msg_Timer1" : _Col_Message_Timer1 = _B.BackColor
				Case "_B_Col_Msg_Timer2" : _Col_Message_Timer2 = _B.BackColor
				Case "_B_Col_Sec" : _Col_Sec = _B.BackColor
				Case "_B_Col_Shadow" : _Col_Shadow = _B.BackColor
				Case "_B_Col_Short" : _Col_Short = _B.BackColor
				Case "_B_Col_Time" : _Col_Time = _B.BackColor
				Case "_B_Col_Weather" : _Col_Weather = _B.BackColor
			End Select
			' The hatch sample is redrawn because it uses the _B_Col_Hatch_D_Top colour.
			_Show_Hatch()
			_Redraw()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _Font_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _CbBx_Font_Date.SelectedIndexChanged, _CbBx_Font_Time.SelectedIndexChanged,
			_CbBx_Font_Weather.SelectedIndexChanged, _CbBx_Font_Msg_Scd.SelectedIndexChanged, _CbBx_Font_Msg_Timer.SelectedIndexChanged,
			_ChkB_Bold_Date.CheckedChanged, _ChkB_Bold_Time.CheckedChanged, _ChkB_Bold_Weather.CheckedChanged, _ChkB_Bold_Msg_Scd.CheckedChanged, _ChkB_Bold_Msg_Timer.CheckedChanged,
			_ChkB_Ita_Date.CheckedChanged, _ChkB_Ita_Time.CheckedChanged, _ChkB_Ita_Weather.CheckedChanged, _ChkB_Ita_Msg_Scd.CheckedChanged, _ChkB_Ita_Msg_Timer.CheckedChanged
		Try
			If _NoWork OrElse Not IsHandleCreated Then Exit Sub
			' All five fonts are rebuilt together, whichever control changed.
			_Make_Font()
			_Redraw()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

#End Region

#Region "表示の形"

	Private Sub _Layout_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Analog.CheckedChanged, _ChkB_Digital.CheckedChanged,
			_ChkB_1Line.CheckedChanged, _ChkB_Disp_DoW_Date.CheckedChanged, _ChkB_Disp_DoW_Time.CheckedChanged, _ChkB_DotDoW.CheckedChanged,
			_ChkB_H24D.CheckedChanged, _ChkB_NumOnly.CheckedChanged, _ChkB_Second.CheckedChanged, _ChkB_TimeOnly.CheckedChanged,
			_ChkB_Gen.CheckedChanged, _ChkB_GenJ.CheckedChanged, _ChkB_Y4.CheckedChanged, _ChkB_Y2.CheckedChanged, _ChkB_Debug.CheckedChanged
		Try
			' The enabled states run before the _NoWork check, so they also follow values placed
			' during loading.
			_ChkB_NumOnly.Enabled = Not _ChkB_H24D.Checked
			_ChkB_DotDoW.Enabled = Not (_ChkB_Disp_DoW_Date.Checked OrElse _ChkB_Disp_DoW_Time.Checked)
			_L_MainPos.Visible = _ChkB_Debug.Checked
			If _NoWork OrElse Not IsHandleCreated Then Exit Sub
			Dim _C As CheckBox = CType(sender, CheckBox)
			' 元号の2種類、西暦の2種類はどちらか一方
			If _C.Checked Then
				' Unchecking the partner raises this handler again for that box; the call passes
				' with it unchecked and only copies the settings and redraws.
				If _C Is _ChkB_Gen Then _ChkB_GenJ.Checked = False
				If _C Is _ChkB_GenJ Then _ChkB_Gen.Checked = False
				If _C Is _ChkB_Y4 Then _ChkB_Y2.Checked = False
				If _C Is _ChkB_Y2 Then _ChkB_Y4.Checked = False
			End If
			_RqAnalog = _ChkB_Analog.Checked : _RqDigital = _ChkB_Digital.Checked : _Rq1Line = _ChkB_1Line.Checked
			_RqDoWD = _ChkB_Disp_DoW_Date.Checked : _RqDoWT = _ChkB_Disp_DoW_Time.Checked : _RqDotDoW = _ChkB_DotDoW.Checked
			_Rq24HD = _ChkB_H24D.Checked : _RqNumOnly = _ChkB_NumOnly.Checked : _RqSecond = _ChkB_Second.Checked : _RqTimeOnly = _ChkB_TimeOnly.Checked
			_RqGen = _ChkB_Gen.Checked : _RqGenJ = _ChkB_GenJ.Checked : _RqY4 = _ChkB_Y4.Checked : _RqY2 = _ChkB_Y2.Checked
			_DebugMode = _ChkB_Debug.Checked
			' _A_D_Chk runs only for the analog and digital boxes.
			If _C Is _ChkB_Analog OrElse _C Is _ChkB_Digital Then _A_D_Chk()
			_Redraw()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>選んだ文字 (日付・曜日・時刻・曜日・天気) の位置の補正を上下の数値で直す</summary>
	Private Sub _CbBx_ModItem_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _CbBx_ModItem.SelectedIndexChanged
		Try
			If _CbBx_ModItem.SelectedIndex < 0 Then Exit Sub
			' The outgoing item's offsets are saved before switching; the up-downs are disabled
			' until the first selection, so that first switch saves nothing and only loads.
			If _UD_ModH.Enabled Then _PosMod(_CurDspItem) = New Point(CInt(_UD_ModH.Value), CInt(_UD_ModV.Value))
			_CurDspItem = _CbBx_ModItem.SelectedIndex
			_UD_ModH.Value = _PosMod(_CurDspItem).X
			_UD_ModV.Value = _PosMod(_CurDspItem).Y
			_UD_ModH.Enabled = True
			_UD_ModV.Enabled = True
			_Redraw()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _Marker_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _RB_None.CheckedChanged, _RB_1H.CheckedChanged,
			_RB_3H.CheckedChanged, _RB_6H.CheckedChanged, _RB_12H.CheckedChanged
		Try
			' A radio change raises CheckedChanged on both the cleared and the newly checked
			' button; only the checked one proceeds, so one change redraws once.
			If _NoWork OrElse Not IsHandleCreated OrElse Not CType(sender, RadioButton).Checked Then Exit Sub
			_RqDotNon = _RB_None.Checked : _RqDot1 = _RB_1H.Checked : _RqDot3 = _RB_3H.Checked : _RqDot6 = _RB_6H.Checked : _RqDot12 = _RB_12H.Checked
			_Redraw()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _Hatch_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _ChkB_Hatch.CheckedChanged, _ChkB_Hatch_A.CheckedChanged,
			_ChkB_Hatch_D.CheckedChanged, _ChkB_GradHatch_A.CheckedChanged, _ChkB_GradHatch_D.CheckedChanged, _ChkB_REdge.CheckedChanged,
			_CbBx_Hatch.SelectedIndexChanged
		Try
			' The gradient's second colour is usable only when both the hatch box and its gradient
			' box are checked.
			_CbBx_Hatch.Enabled = _ChkB_Hatch.Checked
			_B_Col_Hatch_A_In.Enabled = _ChkB_Hatch_A.Checked : _ChkB_GradHatch_A.Enabled = _ChkB_Hatch_A.Checked
			_B_Col_Hatch_A_Out.Enabled = _ChkB_Hatch_A.Checked AndAlso _ChkB_GradHatch_A.Checked
			_B_Col_Hatch_D_Top.Enabled = _ChkB_Hatch_D.Checked : _ChkB_GradHatch_D.Enabled = _ChkB_Hatch_D.Checked : _ChkB_REdge.Enabled = _ChkB_Hatch_D.Checked
			_B_Col_Hatch_D_Btm.Enabled = _ChkB_Hatch_D.Checked AndAlso _ChkB_GradHatch_D.Checked
			' The sample is drawn even while loading, so it shows from the start.
			_Show_Hatch()
			If _NoWork OrElse Not IsHandleCreated Then Exit Sub
			_RqHatch = _ChkB_Hatch.Checked : _RqHatchAnalog = _ChkB_Hatch_A.Checked : _RqHatchDigital = _ChkB_Hatch_D.Checked
			_RqGradHatch_A = _ChkB_GradHatch_A.Checked : _RqGradHatch_D = _ChkB_GradHatch_D.Checked : _RqREdge = _ChkB_REdge.Checked
			' The style is stored as its HatchStyle name text, the form the list holds.
			_HatchStyle = _CbBx_Hatch.Text
			_Redraw()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	''' <summary>選んだハッチングの見本を _P_Hatch に描く</summary>
	Private Sub _Show_Hatch()
		' Empty text or a name not in HatchStyle leaves the current sample in place.
		If _CbBx_Hatch.Text = "" OrElse Not [Enum].IsDefined(GetType(Drawing2D.HatchStyle), _CbBx_Hatch.Text) Then Exit Sub
		' The previous brush and bitmap are disposed before new ones replace them.
		If _HatchBr IsNot Nothing Then _HatchBr.Dispose()
		If _HatchBmp IsNot Nothing Then _HatchBmp.Dispose()
		_HatchBr = New Drawing2D.HatchBrush(CType([Enum].Parse(GetType(Drawing2D.HatchStyle), _CbBx_Hatch.Text), Drawing2D.HatchStyle), _B_Col_Hatch_D_Top.BackColor, Color.White)
		' The bitmap is at least 1x1, since a Bitmap cannot have zero size; the pattern uses the
		' _B_Col_Hatch_D_Top colour over white.
		_HatchBmp = New Bitmap(Math.Max(_P_Hatch.ClientSize.Width, 1), Math.Max(_P_Hatch.ClientSize.Height, 1))
		Using _G As Graphics = Graphics.FromImage(_HatchBmp)
			_G.FillRectangle(_HatchBr, 0, 0, _HatchBmp.Width, _HatchBmp.Height)
		End Using
		_P_Hatch.BackgroundImage = _HatchBmp
	End Sub

#End Region
End Class
