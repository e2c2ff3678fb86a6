' Runs a window of one or more countdown timers, one per tab page, and fires the selected action
' when each one runs out. The action can be an alarm, MP3 playback, running a file or URL, a
' message, sleep, restart or shutdown. Every handler works on the selected page through the _Cur*
' fields, which _CurCtrl refreshes whenever the selection changes. The Start button checks all
' pages and then sets _EndTime and starts _Tim. Each tick recomputes the remaining seconds, fires
' the action at zero, then moves to the next page and rearms the timer for multi-page or repeat
' runs. Timer sets are saved to and loaded from text files in the TimerSet folder.
Imports System.Windows.Forms
Imports System.IO

Public Class FormTempTim
#Region "宣言"
	''' <summary>
	''' Moment the current countdown ends. Ticks compare it with Now plus _RqOffsetTime, so every
	''' "now" in this form includes that offset.
	''' </summary>
	Dim _EndTime As DateTime
	''' <summary>
	''' Whole seconds left until _EndTime. It is recomputed on every tick and is zero or negative
	''' once the countdown is due.
	''' </summary>
	Dim _Dur As Integer
	''' <summary>
	''' Elapse value (hours, minutes, seconds) that is written back into the elapse box after a
	''' countdown fires. The ticks overwrite that box with the remaining time, so this is the only
	''' copy of the original setting.
	''' </summary>
	Dim _RptTimeH As Integer
	Dim _RptTimeM As Integer
	Dim _RptTimeS As Integer
	''' <summary>
	''' Number of times a repeating message has fired. It replaces %c or %C in the message text, and
	''' Start and Reset set it back to 0.
	''' </summary>
	Dim _Counter As Integer
	''' <summary>
	''' Highest page number built so far while loading a timer set. Pages are added only for numbers
	''' above it.
	''' </summary>
	Dim _LastPage As Integer
	''' <summary>
	''' Mirrors the Repeat checkbox. When it is True, the timer is rearmed after every firing.
	''' </summary>
	Dim _Rpt As Boolean
	''' <summary>
	''' True while a single pass over several pages is running. It is cleared after the last page
	''' fires, which stops the run.
	''' </summary>
	Dim _MultiPage As Boolean
	''' <summary>
	''' Set by DragEnter when the dragged data is a URL, so that DragDrop reads text instead of a
	''' file list.
	''' </summary>
	Dim _DropURL As Boolean
	''' <summary>
	''' Makes the centering in Me_Shown run only on the first Shown event.
	''' </summary>
	Dim _First As Boolean
	Dim _MsgTxt As String

	''' <summary>
	''' Page that was selected when the context menu opened. _MI_SecZero_Click works on this page.
	''' </summary>
	Dim _CurPage As TabPage
	''' <summary>
	''' Controls of the selected page, filled in by _CurCtrl. They start as Nothing until the first
	''' _CurCtrl call.
	''' </summary>
	Dim _CurUD_Target As OzUD.OzUD
	Dim _CurUD_Elapse As OzUD.OzUD
	Dim _CurTB_Data As TextBox
	Dim _CurCbBx As ComboBoxEx
	Dim _CurB As Button
	Dim _CurRB_Target As RadioButton
	Dim _CurRB_Elapse As RadioButton
#End Region

#Region "初期設定"
	Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Try
			Me.Text = _VerStr & " 一時タイマー"
			Me.Owner = _FormMain
			_LastPage = 1
			' The timer must not run while the form is being set up, because its ticks read
			' _EndTime and the _Cur* controls.
			_Tim.Stop()
			' Gives _EndTime a current value, so the year check in _Tim_Elapsed passes.
			_EndTime = Now.AddMinutes(_RqOffsetTime)
			_TC_TT.SelectedIndex = 0
			' Page 1 must be selected before this call, so that the _Cur* fields point at page 1's
			' controls.
			_CurCtrl()
			_SFDlg.InitialDirectory = _MyPath & "\TimerSet"
			_OFDlg.InitialDirectory = _MyPath & "\TimerSet"
			_UD_Elapse_01.Value = 0
			_UD_Target_01.Value = 0
			_CbBx_Act_01.Items.Clear()
			' Each item is "code,label". The leading number is the action code that the Select
			' Case blocks compare against SelectedValue. Code 8 is the sleep action that needs a
			' wake-up time in the data box.
			_CbBx_Act_01.AddRange(New Object() {"0,何もしない"	, _
													   "9,アラーム音"	, _
													   "3,メッセージ"	, _
													   "2,ファイル実行"	, _
													   "1,MP3"		, _
													   "7,スリープ"	, _
													   "8,スリープ(復帰時刻)"	, _
													   "5,再起動"		, _
													   "4,シャットダウン"		})
			_CbBx_Act_01.SelectedValue = 0
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
		Try
			Dim DX, DY, sL, sW, sT, sH As Integer
			' Shown can be raised again after the form is hidden and shown, and the window would
			' be re-centered each time without this guard.
			If _First = True Then Return
			_First = True
			' Centers on the first rectangle in _DispRectList if there is one, otherwise on the
			' primary screen.
			If _DispRectList.Count > 0  Then
				sL = _DispRectList.Item(0).Left
				sT = _DispRectList.Item(0).Top
				sW = _DispRectList.Item(0).Width
				sH = _DispRectList.Item(0).Height
				' For example, a display at left 0 and 1920 wide with a 400-wide form gives DX = 0
				' + (1920 - 400) / 2 = 760.
				DX = sL + (sW - Me.Width) / 2
				DY = sT + (sH - Me.Height) / 2
			Else
				DX = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
				DY = (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2
			End If
			Me.Location = New Point(DX, DY)

		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub Me_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
		Try
			If Me.Visible = True Then
				' _SubFormCnt counts the sub-forms that are visible. _SubFormVisible is cleared
				' only when the main form is visible and no sub-form remains visible.
				_SubFormCnt += 1
				_SubFormVisible = True
			Else
				_SubFormCnt -= 1
				If _FormMain.Visible = True And _SubFormCnt = 0 Then _SubFormVisible = False
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try

	End Sub
	Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		Try
			' Stops the countdown and clears page 1's elapse box, so nothing fires after the
			' window has closed.
			_Tim.Stop()
			_UD_Elapse_01.Value = 0
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
#End Region

#Region "ボタンクリック"
	Private Sub _B_Start_Click(sender As Object, e As EventArgs) Handles _B_Start.Click
		Try
			Dim AND_Mode As Boolean
			Dim Msg As String
			Dim Target_Elapse_MIX As Boolean
			Dim Elaps_Only As Boolean
			Dim StartVal As Integer
			Dim TmpDate As DateTime

			Dim JunCtrl_01 As String
			Dim OutOfRangeChk As Boolean
			Dim ActMP3_01 As Boolean
			Dim ActMsg_01 As Boolean
			Dim ActFile_01 As Boolean
			Dim DataZero_01 As Boolean
			Dim ActSleep_01 As Boolean
			Dim FileZero_01 As Boolean
			Dim MsgZero_01 As Boolean
			Dim SleepZero_01 As Boolean
			Dim Target_Mode_01 As Boolean
			Dim ZeroValue_01 As Boolean
			Dim WakeupTimeZero_01 As Boolean
			Dim TgtHour As Integer
			Dim TgtMinute As Integer
			Dim TgtSecond As Integer

			Dim ChkCtrl_01() As Control

			' Checks start on page 1, and selecting it also resets the _Cur* controls to page 1
			' through SelectedIndexChanged.
			_TC_TT.SelectedIndex = 0
			_MultiPage = False
			_Counter = 0

			_CurCtrl()
			' The caption doubles as the run state: "開始" means idle and the click starts the
			' timer, "停止" means running and the click stops it.
			If _B_Start.Text = "開始" Then
				AND_Mode = False
				Msg = ""
				Target_Elapse_MIX = False
				Elaps_Only = False
				For Each pg As TabPage In _TC_TT.TabPages
					' The last two characters of the page name, such as "03" from "_TP_03", are
					' the suffix shared by all control names on that page.
					JunCtrl_01 = pg.Name.Substring(pg.Name.Length - 2)
					StartVal = 0 : TgtHour = 0 : TgtMinute = 0 : TgtSecond = 0
					Target_Mode_01 = False : OutOfRangeChk = False : ActMP3_01 = False
					FileZero_01 = False : MsgZero_01 = False : DataZero_01 = False
					ActFile_01 = False : ActMsg_01 = False : ZeroValue_01 = False
					SleepZero_01 = False : ActSleep_01 = False : WakeupTimeZero_01 = False

					'動作モードチェック
					ChkCtrl_01 = pg.Controls.Find("_RB_Target_" & JunCtrl_01, True)
					If ChkCtrl_01.Length > 0 Then
						Target_Mode_01 = CType(ChkCtrl_01(0), RadioButton).Checked
						If Target_Mode_01 = True Then
							' Target_Elapse_MIX and Elaps_Only are not reset for each page. Once
							' one page uses a target time and another uses an elapse time, both
							' are True and the mixing error is raised.
							Target_Elapse_MIX = True
						Else
							Elaps_Only = True
						End If
					End If

					'開始値(数値)のチェック
					If Target_Elapse_MIX = True Then
						ChkCtrl_01 = pg.Controls.Find("_UD_Target_" & JunCtrl_01, True)
						If ChkCtrl_01.Length > 0 Then
							StartVal = CType(ChkCtrl_01(0), OzUD.OzUD).IntTime
							TgtHour = CType(ChkCtrl_01(0), OzUD.OzUD).Hour
							TgtMinute = CType(ChkCtrl_01(0), OzUD.OzUD).Minute
							TgtSecond = CType(ChkCtrl_01(0), OzUD.OzUD).Second
						End If
					Else
						ChkCtrl_01 = pg.Controls.Find("_UD_Elapse_" & JunCtrl_01, True)
						If ChkCtrl_01.Length > 0 Then
							StartVal = CType(ChkCtrl_01(0), OzUD.OzUD).IntTime
							If StartVal = 0 Then
								ZeroValue_01 = True
							End If
						End If
					End If

					'動作内容チェック
					ChkCtrl_01 = pg.Controls.Find("_CbBx_Act_" & JunCtrl_01, True)
					If ChkCtrl_01.Length > 0 Then
						' 1 = MP3, 2 = run file, 3 = message, 8 = sleep with wake time. These are
						' the only actions that need a playlist or data text.
						Select Case CInt(CType(ChkCtrl_01(0), ComboBoxEx).SelectedValue)
							Case 1
								ActMP3_01 = True
							Case 2
								ActFile_01 = True
							Case 3
								ActMsg_01 = True
							Case 8
								ActSleep_01 = True
						End Select
					End If

					'データ有無チェック
					ChkCtrl_01 = pg.Controls.Find("_TB_Data_" & JunCtrl_01, True)
					If ChkCtrl_01.Length > 0 Then
						Dim _TB_01 As TextBox = ChkCtrl_01(0)
						' An empty data box marks a missing file, message or wake time, depending
						' on the action chosen.
						If _TB_01.Text = "" Then
							DataZero_01 = True
							If ActFile_01 = True Then FileZero_01 = True
							If ActMsg_01 = True Then MsgZero_01 = True
							If ActSleep_01 = True Then SleepZero_01 = True
						Else
							If ActSleep_01 = True Then
								' A wake time that _ChgTime cannot turn into a value other than
								' _NullDate counts as invalid.
								If _ChgTime(_TB_01.Text) = _NullDate Then WakeupTimeZero_01 = True
							End If
						End If
					End If

					' A zero start value, or a target clock time that is not later than the offset
					' now, marks the page as out of range. On elapse pages the Tgt* values stay 0,
					' so TmpDate is midnight and the flag is set, but it is only reported for
					' target mode.
					If StartVal = 0 Then 
						OutOfRangeChk = True
					Else 
					TmpDate = Today.AddHours(TgtHour).AddMinutes(TgtMinute).AddSeconds(TgtSecond)
					If TmpDate <= Now.AddMinutes(_RqOffsetTime) Then OutOfRangeChk = True
					End If

					' A target-time page cannot repeat, and its time must be later than now. An
					' elapse page must not be zero.
					If Target_Mode_01 = True Then
						If _ChkB_Repeat.Checked = True Then
							Msg = Msg & "タイマー" & JunCtrl_01.ToString & "で絶対時間を指定した場合は繰り返しは出来ません" & vbCrLf
							AND_Mode = True
						Else If OutOfRangeChk = True Then
							Msg = Msg & "タイマー" & JunCtrl_01.ToString & "で指定時刻が現在より前です" & vbCrLf
							AND_Mode = True
						End If
					Else If ZeroValue_01 = True Then
						Msg = Msg & "タイマー" & JunCtrl_01.ToString & "で経過時間がゼロです" & vbCrLf
						AND_Mode = True
					End If

					If Target_Elapse_MIX = True And Elaps_Only = True Then
						Msg = Msg & "複数タイマーで絶対時間と経過時間は混在出来ません" & vbCrLf
						AND_Mode = True
					End If
					If ActMP3_01 = True And _PlayList.Count = 0 Then
						Msg = Msg & "タイマー" & JunCtrl_01.ToString & "でプレイリストがありません" & vbCrLf
						AND_Mode = True
					End If
					If FileZero_01 = True And DataZero_01 = True Then
						Msg = Msg & "タイマー" & JunCtrl_01.ToString & "で実行するファイルが未指定です" & vbCrLf
						AND_Mode = True
					End If
					If MsgZero_01 = True And DataZero_01 = True Then
						Msg = Msg & "タイマー" & JunCtrl_01.ToString & "でメッセージが空です" & vbCrLf
						AND_Mode = True
					End If
					If ActSleep_01 = True And (DataZero_01 = True Or WakeupTimeZero_01 = True) Then
						Msg = Msg & "タイマー" & JunCtrl_01.ToString & "で復帰時刻が正しくありません" & vbCrLf
						AND_Mode = True
					End If
				Next

				' All errors from all pages are shown in one message box, and nothing is started.
				If AND_Mode = True Then 
					Msg = Msg & "エラーがあったので開始出来ませんでした"
					MsgBox(Msg)
					Exit Sub
				End If

				'初期設定
				If Target_Mode_01 = True Then
					_EndTime = Today.AddHours(_CurUD_Target.Hour).AddMinutes(_CurUD_Target.Minute).AddSeconds(_CurUD_Target.Second)
				Else
					_EndTime = Now.AddMinutes(_RqOffsetTime)
					_EndTime = DateAdd(DateInterval.Hour, _CurUD_Elapse.Hour, _EndTime)
					_EndTime = DateAdd(DateInterval.Minute, _CurUD_Elapse.Minute, _EndTime)
					_EndTime = DateAdd(DateInterval.Second, _CurUD_Elapse.Second, _EndTime)
					' Keeps the elapse setting, so the tick can restore it after the countdown has
					' overwritten the box.
					_RptTimeH = _CurUD_Elapse.Hour
					_RptTimeM = _CurUD_Elapse.Minute
					_RptTimeS = _CurUD_Elapse.Second
				End If

				' With several pages and no repeat, _MultiPage keeps the run going until the last
				' page has fired.
				If _TC_TT.TabPages.Count > 1 And _ChkB_Repeat.Checked = False Then 
					_MultiPage = True
				End If

				_B_Start.Text = "停止"
				_Tim.Start()
				' Minimizes the window only if "hide at start" is checked.
				If _ChkB_Hide.Checked = True Then Me.WindowState = FormWindowState.Minimized
			Else
				_Tim.Stop()
				_B_Start.Text = "開始"
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _B_ActFile_Click(sender As Object, e As EventArgs) Handles _B_ActFile_01.Click
		Try
			' The browse dialog opens only for action 2 (run file). Copied pages share this
			' handler, and it writes to the selected page's data box.
			If CType(_CurCbBx.SelectedValue, Integer) = 2 Then
				If _OFDlg.ShowDialog = DialogResult.OK Then
					_CurTB_Data.Text = _OFDlg.FileName
				End If
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _B_StpAlarm_Click(sender As Object, e As EventArgs) Handles _B_StopAlarm.Click
		Try
			_Stop_Play()
			_Stop_Alarm()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _B_Reset_Click(sender As Object, e As EventArgs) Handles _B_Reset.Click
		Try
			If _B_Start.Text = "停止" Then
				_Tim.Stop()
				_B_Start.Text = "開始"
			End If
			' Clears the target box if it holds a time, otherwise the elapse box. Only one of the
			' two is cleared per click.
			If _CurUD_Target.IntTime <> 0 Then
				_CurUD_Target.IntTime = 0
			Else
				_CurUD_Elapse.IntTime = 0
			End If
			_Counter = 0
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _B_Close_Click(sender As Object, e As EventArgs) Handles _B_Close.Click
		Try
			If _B_Start.Text = "停止" Then
				_Tim.Stop()
				_B_Start.Text = "開始"
			End If
			' Resets _LastPage, so a later timer-set load counts pages from 1 again.
			_LastPage = 1
			_Stop_Play()
			_Stop_Alarm()
			Me.Hide()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _B_Hide_Click(sender As Object, e As EventArgs) Handles _B_Hide.Click
		Me.WindowState = FormWindowState.Minimized
	End Sub
	Private Sub _B_Now_Click(sender As Object, e As EventArgs) Handles _B_Now.Click
		Try
			' Assigns the "HHmmss" string, which VB converts to an integer. For example, "093015"
			' becomes 93015, the same HHMMSS form IntTime uses.
			_CurUD_Target.IntTime = Now.AddMinutes(_RqOffsetTime).ToString("HHmmss")
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _B_AddPage_Click(sender As Object, e As EventArgs) Handles _B_AddPage.Click
		Try
			Dim PgN As String
			Dim NewPg As New TabPage
			Dim ChkCtrl_01 As New Control
			' Copies the last page. The new page's number is the last page's number plus 1.
			Dim tp As TabPage = _TC_TT.TabPages.Item(_TC_TT.TabPages.Count - 1)
			' For example, "_TP_03" gives 3 + 1 = "04".
			PgN = (CType(tp.Name.Substring(tp.Name.Length - 2), Integer) + 1).ToString("00")
			NewPg.Name = "_TP_" & PgN
			NewPg.Text = "タイマー" & PgN
			NewPg.BackColor = tp.BackColor
			' Only the control types listed below are copied, with their values. Each copy also
			' gets the shared position, font and colors below.
			For Each Ctrl As Control In tp.Controls
				If TypeOf Ctrl Is TextBox Then
					Dim TB_N As TextBox = New TextBox
					Dim TB_01 As TextBox = CType(Ctrl, TextBox)
					ChkCtrl_01 = New TextBox
					TB_N.TextAlign = TB_01.TextAlign
					TB_N.Multiline = TB_01.Multiline
					TB_N.BorderStyle = TB_01.BorderStyle
					TB_N.Text = TB_01.Text
					' The data box is created disabled. _CbBx_Act_TextChanged enables it when the
					' action needs data, and drag and drop is wired here because Handles clauses
					' cover only page 1.
					If TB_01.Name.ToLower.StartsWith("_tb_data") Then
						TB_N.ImeMode = ImeMode.[On]
						TB_N.ScrollBars = TB_01.ScrollBars
						TB_N.AllowDrop = True
						TB_N.Enabled = False
						AddHandler TB_N.DragEnter, AddressOf _TB_DragEnter
						AddHandler TB_N.DragDrop, AddressOf _TB_DragDrop
					End If
					ChkCtrl_01 = TB_N
				ElseIf TypeOf Ctrl Is Label Then
					ChkCtrl_01 = New Label
					ChkCtrl_01.Text = Ctrl.Text
				ElseIf TypeOf Ctrl Is OzUD.OzUD Then
					Dim UD_N As New OzUD.OzUD
					Dim UD_01 As OzUD.OzUD = CType(Ctrl, OzUD.OzUD)
					ChkCtrl_01 = New OzUD.OzUD
					UD_N.InputType = UD_01.InputType
					UD_N.AutoSize = UD_01.AutoSize
					UD_N.Font = UD_01.Font
					UD_N.BackColor = UD_01.BackColor
					UD_N.ForeColor = UD_01.ForeColor
					UD_N.SelectionColor = UD_01.SelectionColor
					UD_N.Size = UD_01.Size
					UD_N.TextAlign = UD_01.TextAlign
					UD_N.Maximum = UD_01.Maximum
					UD_N.Minimum = UD_01.Minimum
					UD_N.InsertMode = UD_01.InsertMode
					UD_N.AllowKeyInput = UD_01.AllowKeyInput
					UD_N.DecimalPlaces = UD_01.DecimalPlaces
					UD_N.PaddingZeroLength = UD_01.PaddingZeroLength
					UD_N.ThousandsSeparator = UD_01.ThousandsSeparator
					' The time value is copied too, so a new page starts with the last page's
					' time.
					UD_N.IntTime = UD_01.IntTime
					ChkCtrl_01 = UD_N
				ElseIf TypeOf Ctrl Is ComboBoxEx Then
					ChkCtrl_01 = New ComboBoxEx
					Dim CbBx_01 As ComboBoxEx = DirectCast(ChkCtrl_01, ComboBoxEx)
					' Same action list as page 1. The copy always starts at code 0, not at the
					' source page's action.
					CbBx_01.AddRange(New Object() {"0,何もしない", _
								   "9,アラーム音"  , _
								   "3,メッセージ" , _
								   "2,ファイル実行" , _
								   "1,MP3"  , _
								   "7,スリープ", _
								   "8,スリープ(復帰時刻)", _
								   "5,再起動"  , _
								   "4,シャットダウン" })
					ChkCtrl_01.Text = Ctrl.Text
					CType(ChkCtrl_01, ComboBox).SelectedValue = 0
					' Handles clauses bind only the page-01 controls, so copies get their handlers
					' here. The handlers work on the _Cur* controls, i.e. the selected page, so the
					' new box gets its handler after its first value.
					AddHandler CType(ChkCtrl_01, ComboBox).TextChanged, AddressOf _CbBx_Act_TextChanged
				ElseIf TypeOf Ctrl Is Button Then
					ChkCtrl_01 = New Button
					ChkCtrl_01.Text = Ctrl.Text
					' Each copied button gets the browse handler, which acts on the selected
					' page's data box.
					AddHandler CType(ChkCtrl_01, Button).Click, AddressOf _B_ActFile_Click
				ElseIf TypeOf Ctrl Is RadioButton Then
					ChkCtrl_01 = New RadioButton
					CType(ChkCtrl_01, RadioButton).Checked = CType(Ctrl, RadioButton).Checked
				Else
					' Other control types are not copied to the new page.
					Continue For
				End If
				' Swaps the two-digit suffix, so "_UD_Target_03" becomes "_UD_Target_04". Name
				' lookups by suffix depend on this.
				ChkCtrl_01.Name = Ctrl.Name.Substring(0, Ctrl.Name.Length - 2) & PgN
				ChkCtrl_01.Font = Ctrl.Font
				ChkCtrl_01.BackColor = Ctrl.BackColor
				ChkCtrl_01.ForeColor = Ctrl.ForeColor
				ChkCtrl_01.Bounds = Ctrl.Bounds
				NewPg.Controls.Add(ChkCtrl_01)
			Next

			_TC_TT.TabPages.Add(NewPg)
			' Selecting the new page raises SelectedIndexChanged, which points the _Cur* fields at
			' its controls.
			_TC_TT.SelectedIndex = _TC_TT.TabPages.Count - 1
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _B_RmvPage_Click(sender As Object, e As EventArgs) Handles _B_RmvPage.Click
		Try
			' At least one page always remains.
			If _TC_TT.TabCount = 1 Then Exit Sub
			_TC_TT.TabPages.RemoveAt(_TC_TT.SelectedIndex)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _CbBx_Act_TextChanged(sender As Object, e As EventArgs) Handles _CbBx_Act_01.TextChanged
		Try
			' Exits if _CurCtrl has not yet filled the _Cur* fields, for example when the combo
			' box changes during Load.
			If _CurB Is Nothing Then Exit Sub
			' Every change first puts the page in its idle state: stop button off, data box
			' cleared, grey and disabled. The cases below then enable only what the action needs.
			_B_StopAlarm.Enabled = False
			_CurB.BackColor = SystemColors.Control
			_CurTB_Data.ImeMode = ImeMode.Off
			_CurTB_Data.BackColor = Color.LightGray
			_CurTB_Data.Enabled = False
			_CurTB_Data.Text = ""
			Select Case CType(_CurCbBx.SelectedValue, Integer)
				Case 9
					_B_StopAlarm.Enabled = True
					_B_StopAlarm.Text = "アラーム停止"
				Case 1
					If _PlayList.Count = 0 Then
						MsgBox("プレイリストがありません")
					End If
					_B_StopAlarm.Enabled = True
					_B_StopAlarm.Text = "MP3停止"
				Case 2
					_CurTB_Data.BackColor = Color.White
					_CurTB_Data.Enabled = True
					_CurB.BackColor = Color.FromArgb(255, 255, 192)
				Case 3
					_CurTB_Data.ImeMode = ImeMode.[On]
					_CurTB_Data.BackColor = Color.White
					_CurTB_Data.Enabled = True
				Case 8
					_CurTB_Data.BackColor = Color.White
					_CurTB_Data.Enabled = True
					' The sleep-with-wake action starts with the current time as "HH:mm", a form
					' that _ChgTime is expected to parse.
					_CurTB_Data.Text = Now.ToString("HH:mm")

			End Select
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _ChkB_Rpeat_Changed(sender As Object, e As EventArgs) Handles _ChkB_Repeat.CheckedChanged
		Try
			' Keeps _Rpt in step with the checkbox, because the tick reads _Rpt and not the
			' control.
			_Rpt = _ChkB_Repeat.Checked
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _TB_DragEnter(sender As Object, e As DragEventArgs) Handles _TB_Data_01.DragEnter
		Try
			' Drops are accepted only when the selected page's action is 2 (run file).
			If CType(_CurCbBx.SelectedValue, Integer) = 2 Then
				If e.Data.GetDataPresent("UniformResourceLocator") = True OrElse
					  e.Data.GetDataPresent("UniformResourceLocatorW") = True Then
					e.Effect = DragDropEffects.Copy
					_DropURL = True
				ElseIf e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
					e.Effect = DragDropEffects.Copy
					_DropURL = False
				Else
					e.Effect = DragDropEffects.None
				End If
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _TB_DragDrop(sender As Object, e As DragEventArgs) Handles _TB_Data_01.DragDrop
		Try
			If CType(_CurCbBx.SelectedValue, Integer) = 2 Then
				If e.Effect = DragDropEffects.Copy Then
					' A URL drop takes the text form of the data. A file drop takes only the first
					' path when several files are dropped.
					If _DropURL = True Then
						_CurTB_Data.Text = e.Data.GetData(DataFormats.Text).ToString
						_DropURL = False
					Else
						Dim strFiles() As String
						strFiles = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
						_CurTB_Data.Text = strFiles(0)
					End If
				End If
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _TC_TT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _TC_TT.SelectedIndexChanged
		Try
			_CurCtrl()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _CurCtrl()
		Try
			Dim SelPage As Integer
			Dim JunN As String
			' _GetCtrl looks a control up by name and page index. The suffix taken from the
			' selected tab's name gives the names.
			SelPage = _TC_TT.SelectedIndex
			With _TC_TT.SelectedTab
				JunN = .Name.Substring(.Name.Length - 2)
			End With
			_CurUD_Target = CType(_GetCtrl("_UD_Target_" & JunN, SelPage), OzUD.OzUD)
			_CurUD_Elapse = CType(_GetCtrl("_UD_Elapse_" & JunN, SelPage), OzUD.OzUD)
			_CurTB_Data = CType(_GetCtrl("_TB_Data_" & JunN, SelPage), TextBox)
			_CurCbBx = CType(_GetCtrl("_CbBx_Act_" & JunN, SelPage), ComboBoxEx)
			_CurB = CType(_GetCtrl("_B_ActFile_" & JunN, SelPage), Button)
			_CurRB_Target = CType(_GetCtrl("_RB_Target_" & JunN, SelPage), RadioButton)
			_CurRB_Elapse = CType(_GetCtrl("_RB_Elapse_" & JunN, SelPage), RadioButton)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
#End Region
	Private Sub _Tim_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles _Tim.Elapsed
		Try
			Dim PgI As Integer
			Dim FPath As String
			Dim FExt As String

			' A DateTime left at its default value has a year far below 2000, so no tick acts
			' before _EndTime has been set.
			If _EndTime.Year < 2000 Then Exit Sub
			' Remaining seconds, converted to an Integer from the fractional TotalSeconds.
			_Dur = _EndTime.Subtract(Now.AddMinutes(_RqOffsetTime)).TotalSeconds
			' Seconds shown as HHMMSS. For example, 3725 s gives 1 * 10000 + (125 \ 60) * 100 + 5
			' = 10205, that is 1:02:05.
			_CurUD_Elapse.IntTime = ((_Dur \ 3600) * 10000) + _
									((_Dur Mod 3600) \ 60) * 100 + (_Dur Mod 60)
			Me.Text = "LorriVan " & _CurUD_Elapse.Text
			' Once the countdown is due, the timer stops, the window is restored and the selected
			' page's action fires.
			If _Dur <= 0 Then
				_Tim.Stop()
				_CurUD_Elapse.IntTime = 0
				_B_Start.Text = "開始"

				If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal

				Select Case CType(_CurCbBx.SelectedValue, Integer)
					Case 9
						If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
						_B_StopAlarm.Enabled = True
						_B_StopAlarm.Text = "アラーム停止"
						Call _Play_Alarm_Sub()
					Case 1
						Dim PlayLimit As DateTime
						Dim TmpTime As Integer
						PlayLimit = Now.AddMinutes(_RqOffsetTime)
						TmpTime = PlayLimit.ToString("HHmmss")
						' With the play limit option on and a positive limit, the limit is derived
						' from the current time in HHmmss form before playback starts.
						If _RqPlayLimit = True And _PlayLimit > 0 Then
							_LimitTimeAll = _Mod_LimitTime(TmpTime)
						End If
						_B_StopAlarm.Enabled = True
						_B_StopAlarm.Text = "サウンド停止"
						Call _Feed_Play()
					Case 2
						FPath = _CurTB_Data.Text
						FExt = System.IO.Path.GetExtension(FPath).ToLower
						' The file action runs only for a non-empty http or https URL or an
						' existing file. A .mp3 or .wav target also enables the stop-sound button.
						If FPath <> "" AndAlso _
							(FPath.ToLower().StartsWith("http://") OrElse _
							 FPath.ToLower().StartsWith("https://") OrElse _
							 System.IO.File.Exists(FPath)) Then
							If FExt = ".mp3" OrElse FExt = ".wav" Then
								_B_StopAlarm.Enabled = True
								_B_StopAlarm.Text = "サウンド停止"
							End If

							Call _Exc_Pgm(FPath)
						End If
					Case 3
						Dim JikkouTxt As String
						Dim SrcTxt As String

						JikkouTxt = ""
						SrcTxt = ""

						' An empty message does nothing. JikkouTxt stays "" unless voice is
						' enabled, so only the displayed text is always built.
						If _CurTB_Data.Text <> "" Then
							If _RqMsg_Voice = True AndAlso _AllowVoice = True Then
								JikkouTxt = _CurTB_Data.Text & "、の時間です。"
								' The spoken text gets the counter before the increment below,
								' while the displayed text gets it after. On the third firing, for
								' example, the voice says 2 and the display says 3.
								If _Rpt = True AndAlso (_TC_TT.TabCount = 1 OrElse _TC_TT.SelectedIndex = 0) Then
									JikkouTxt = JikkouTxt.Replace("%c", _Counter.ToString & "回目").Replace("%C", _Counter.ToString & "回目")
								End If
							End If

							SrcTxt = _CurTB_Data.Text & "、の時間です。"
							If _Rpt = True AndAlso (_TC_TT.TabCount = 1 OrElse _TC_TT.SelectedIndex = 0) Then
								_Counter += 1

								SrcTxt = SrcTxt.Replace("%c", _Counter.ToString & "回目").Replace("%C", _Counter.ToString & "回目")
							End If

							_Info(JikkouTxt, SrcTxt, "T")
						End If
					Case 4
						' Shutdown (4) and restart (5) hide this form and start the countdown in
						' the shutdown form. Sleep (7, 8) calls _ShutDown_Reboot straight away.
						_ShutDownMode = 1
						Me.Hide()
						_FormShutDown._B_Cnl.Focus()
						_FormShutDown.Show()
						_SetTopMost(5)
						_FormShutDown._Tim_ShtDwn.Start()
					Case 5
						_ShutDownMode = 2
						Me.Hide()
						_FormShutDown._B_Cnl.Focus()
						_FormShutDown.Show()
						_SetTopMost(5)
						_FormShutDown._Tim_ShtDwn.Start()
					Case 7
						_ShutDownMode = 3
						Me.Hide()
						_ShutDown_Reboot(_ShutDownMode)
					Case 8
						_ShutDownMode = 4
						' The wake time is read from the data box only at the moment of firing.
						_ResumeTime = _ChgTime(_CurTB_Data.Text)
						Me.Hide()
						_ShutDown_Reboot(_ShutDownMode)
				End Select

				' Restores the elapse setting that the countdown overwrote, before moving on to
				' the next page.
				_CurUD_Elapse.IntTime = (_RptTimeH * 10000) + (_RptTimeM * 100) + _RptTimeS

				' Moves to the next page, or wraps from the last page to page 1. With 3 pages at
				' index 2 it goes to 0, and if Repeat is off the pass ends there.
				If _TC_TT.TabPages.Count > 1 Then
					PgI = _TC_TT.SelectedIndex
					If PgI < _TC_TT.TabPages.Count - 1 Then
						PgI += 1
					ElseIf PgI = _TC_TT.TabPages.Count - 1 Then
						If _ChkB_Repeat.Checked = False Then _MultiPage = False
						PgI = 0
					End If

					' Switching pages changes which controls the next countdown and action use.
					' The next page's elapse box then becomes the reload value.
					_TC_TT.SelectedIndex = PgI
					_CurCtrl()
					_RptTimeH = _CurUD_Elapse.Hour
					_RptTimeM = _CurUD_Elapse.Minute
					_RptTimeS = _CurUD_Elapse.Second
				End If

				' Rearms the timer only for a multi-page pass still in progress or for repeat. The
				' next duration always comes from the elapse box, even for target-mode pages.
				If _MultiPage = True OrElse _Rpt = True Then
					_EndTime = Now.AddMinutes(_RqOffsetTime)
					_EndTime = DateAdd(DateInterval.Hour, _CurUD_Elapse.Hour, _EndTime)
					_EndTime = DateAdd(DateInterval.Minute, _CurUD_Elapse.Minute, _EndTime)
					_EndTime = DateAdd(DateInterval.Second, _CurUD_Elapse.Second, _EndTime)
					_B_Start.Text = "停止"
					_Tim.Start()
				End If
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
#Region "コンテキストメニュー"
	Private Sub _CMS_TTim_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles _CMS_TTim.Opening
		Try
			Dim Buf As System.Windows.Forms.ToolStripMenuItem
			Dim SepCnt As Integer = 0
			_CurPage = _TC_TT.SelectedTab
			' The menu is rebuilt every time it opens, so timer-set files added or removed on disk
			' show up at once.
			_CMS_TTim.Items.Clear()
			Buf = New ToolStripMenuItem
			Buf.Name = "_MI_SecZero"
			Buf.Text = "時刻の秒を0に"
			AddHandler Buf.Click, AddressOf _MI_SecZero_Click
			_CMS_TTim.Items.Add(Buf)
			Buf = New ToolStripMenuItem
			Buf.Text = "タイマーセット保存"
			Buf.Name = "_MI_TimSetSave"
			AddHandler Buf.Click, AddressOf _MI_TimSetSave_Click
			_CMS_TTim.Items.Add(Buf)

			' Each .txt file in the TimerSet folder becomes a load item. Its caption is the file
			' name, which the load handler turns back into a path.
			Dim ailStr() As String = System.IO.Directory.GetFiles(_MyPath & "\TimerSet", "*.txt")
			Dim bN As Boolean
			For Each timSetfPath As String In ailStr
				' The separator goes in only before the first file item, so an empty folder adds
				' no separator.
				If Not bN Then
					Dim ToolSt02 As ToolStripSeparator = New ToolStripSeparator
					ToolSt02.Name = "_Sep01"
					_CMS_TTim.Items.Add(ToolSt02)
				End If
				bN = True
				SepCnt += 1
				Buf = New ToolStripMenuItem
				Buf.Text = System.IO.Path.GetFileNameWithoutExtension(timSetfPath)
				Buf.Name = "_MI_TimSetLoad_" & SepCnt.ToString("00")
				AddHandler Buf.Click, AddressOf _MI_TimSetLoad_Click
				_CMS_TTim.Items.Add(Buf)
			Next
			Dim ToolSt As ToolStripSeparator = New ToolStripSeparator
			ToolSt.Name = "_Sep02"
			_CMS_TTim.Items.Add(ToolSt)
			Buf = New ToolStripMenuItem
			Buf.Text = "リセット"
			Buf.Name = "_MI_Reset"
			AddHandler Buf.Click, AddressOf _MI_Reset_Click
			_CMS_TTim.Items.Add(Buf)			
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _MI_TimSetSave_Click(sender As Object, e As EventArgs)
		Try
			Dim JunCnt As Integer = -1
			Dim PageNo As String
			Dim RBox As RadioButton
			Dim REbox As RadioButton
			Dim HistTb As TextBox
			Dim ActCbBox As ComboBox
			Dim HourUD As OzUD.OzUD
			Dim ElapsUD As OzUD.OzUD

			If _SFDlg.ShowDialog = DialogResult.OK Then
				' Code page 932. The loader reads with the same encoding, so non-ASCII data text
				' survives a save and load.
				Using sw As New StreamWriter(_SFDlg.FileName, False, System.Text.Encoding.GetEncoding(932))
					' Two header lines come first, then one block per page. The loader treats
					' "Hide At Start" as the end of the header.
					sw.WriteLine("Repeat=" & _Rpt.ToString)
					sw.WriteLine("Hide At Start=" & _ChkB_Hide.Checked.ToString)
					For Each tabP As TabPage In _TC_TT.TabPages
						sw.WriteLine("")
						JunCnt += 1
						PageNo = tabP.Name.Substring(tabP.Name.Length - 2)
						' Controls are found by the page's suffix and its position in the tab
						' order.
						HourUD = CType(_GetCtrl("_UD_Target_" & PageNo, JunCnt), OzUD.OzUD)
						ElapsUD = CType(_GetCtrl("_UD_Elapse_" & PageNo, JunCnt), OzUD.OzUD)
						HistTb = CType(_GetCtrl("_TB_Data_" & PageNo, JunCnt), TextBox)
						ActCbBox = CType(_GetCtrl("_CbBx_Act_" & PageNo, JunCnt), ComboBox)
						RBox = CType(_GetCtrl("_RB_Target_" & PageNo, JunCnt), RadioButton)
						REbox = CType(_GetCtrl("_RB_Elapse_" & PageNo, JunCnt), RadioButton)

						sw.WriteLine("Page Number=" & PageNo.ToString)
						If RBox.Checked = True Then
							sw.WriteLine("Mode=Target")
						Else
							sw.WriteLine("Mode=Elapse")
						End If
						' Only the hour and minute of the target time are saved, so a loaded
						' target always has 0 seconds.
						sw.WriteLine("Time Hour=" & HourUD.Hour.ToString)
						sw.WriteLine("Time Minute=" & HourUD.Minute.ToString)
						sw.WriteLine("Elaps Hour=" & ElapsUD.Hour.ToString)
						sw.WriteLine("Elaps Minute=" & ElapsUD.Minute.ToString)
						sw.WriteLine("Elaps Second=" & ElapsUD.Second.ToString)
						sw.WriteLine("Operation=" & ActCbBox.SelectedValue.ToString)
						sw.WriteLine("Data=" & HistTb.Text)
					Next
				End Using
			End If
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _MI_TimSetLoad_Click(sender As Object, e As EventArgs)
		Try
			Dim FPath As String
			Dim TargetOn As Boolean
			Dim JikanHour As Integer
			Dim JikanMinute As Integer
			Dim ElapsHour As Integer
			Dim ElapsMinute As Integer
			Dim ElapsSecond As Integer
			' The times read so far go to the current page as HHMMSS. For example, 1 h 30 m 15 s
			' gives 13015. Target seconds are always 0.
			Dim SetTimes = Sub()
							   _CurUD_Target.IntTime = (JikanHour * 10000) + (JikanMinute * 100)
							   _CurUD_Elapse.IntTime = (ElapsHour * 10000) + (ElapsMinute * 100) + ElapsSecond
						   End Sub

			' TargetOn is True while the header is being read. Until "hide at start" appears,
			' every other key is ignored.
			TargetOn = True
			FPath = _MyPath & "\TimerSet\" & CType(sender, ToolStripMenuItem).Text & ".txt"
			If Not System.IO.File.Exists(FPath) Then Exit Sub

			Using fsw As New System.IO.StreamReader(FPath, System.Text.Encoding.GetEncoding(932))
				Dim inStr As String
				Dim KeyWrd As String
				Dim ValWrd As String
				While fsw.Peek() >= 0
					inStr = Trim(fsw.ReadLine())

					' Lines that are blank or have no '=' are skipped. The key is matched in lower
					' case, with or without spaces, while the value is kept as written.
					If Not inStr = "" AndAlso inStr.IndexOf("=") > -1 Then

						KeyWrd = inStr.Substring(0, inStr.IndexOf("=")).ToLower
						ValWrd = inStr.Substring(inStr.IndexOf("=") + 1)

						If TargetOn = True Then
							If KeyWrd = "repeat" Then
								_Rpt = CBool(ValWrd)
								_ChkB_Repeat.Checked = _Rpt
							ElseIf KeyWrd = "hideatstart" OrElse _
								   KeyWrd = "hide at start" Then
								_ChkB_Hide.Checked = CBool(ValWrd)
								' The end of the header clears the window back to a single page
								' before any page data is applied.
								TargetOn = False
								Call _TSReset()
							End If
							Continue While
						End If

						Select Case KeyWrd
							Case "pagenumber", _
								 "page number"
								' A higher page number first writes the times read so far to the
								' current page. It then adds a page, which copies the current one
								' and selects it, so the keys that follow fill the new page.
								If CInt(ValWrd) > _LastPage Then
									SetTimes()
									_B_AddPage.PerformClick()
									_LastPage += 1
								End If
							Case "mode"
								' The value is compared case-sensitively. Anything other than
								' "Target" selects elapse mode.
								If ValWrd = "Target" Then
									_CurRB_Target.Checked = True
								Else
									_CurRB_Elapse.Checked = True
								End If
							Case "timehour", _
								 "time hour"
								' In elapse mode the saved target time is ignored and the current
								' clock hour and minute are used instead.
								If _CurRB_Target.Checked = False Then
									Dim tmp As DateTime = Now
									JikanHour = tmp.Hour
								Else
									JikanHour = ValWrd
								End If
							Case "timeminute", _
								  "time minute"
								If _CurRB_Target.Checked = False Then
									Dim tmp As DateTime = Now
									JikanMinute = tmp.Minute
								Else
									JikanMinute = ValWrd
								End If
							Case "elapshour", _
									"elaps hour"
								ElapsHour = ValWrd
							Case "elapsminute", _
								  "elaps minute"
								ElapsMinute = ValWrd
							Case "elapssecond", _
								  "elaps second"
								ElapsSecond = ValWrd
							Case "operation"
								' Setting the action raises TextChanged, which clears the data
								' box. "Data" must therefore come after "Operation", as the save
								' handler writes it.
								_CurCbBx.SelectedValue = CType(ValWrd, Integer)
							Case "data"
								_CurTB_Data.Text = ValWrd
							Case Else
						End Select
					End If
				End While
			End Using

			' The last page's times are only written here, after the whole file has been read.
			SetTimes()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub


	Private Sub _MI_Reset_Click(sender As Object, e As EventArgs)
		Try
			Call _TSReset()
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub

	Private Sub _MI_SecZero_Click(sender As Object, e As EventArgs)
		Try
			' The number comes from the page name. For example, "_TP_03" gives 3, the control
			' "_UD_Target_03" and page index 2.
			Dim tp As Integer = CType(_CurPage.Name.Substring(4), Integer)
			Dim ud As OzUD.OzUD = CType(_GetCtrl("_UD_Target_" & tp.ToString("00"), tp - 1), OzUD.OzUD)
			' Rounds to the nearest whole minute in HHMMSS. For example, 123420 / 100 = 1234.2
			' gives 123400, and 123456 gives 1234.56, which CInt rounds to 1235, giving 123500.
			ud.IntTime = CInt(ud.IntTime / 100) * 100
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Private Sub _TSReset()
		Try
			Dim Cnt As Integer = 0
			' Page 1 is selected and cleared back to elapse mode, and the loop removes every page
			' after the first.
			For Each TabSet As TabPage In _TC_TT.TabPages
				Cnt += 1
				If Cnt = 1 Then
					_LastPage = 1
					_TC_TT.SelectedIndex = 0
					_CurUD_Target.IntTime = 0
					_CurUD_Elapse.IntTime = 0
					_CurCbBx.SelectedValue = 0
					_CurTB_Data.Text = ""
					_CurRB_Elapse.Checked = True
				Else
					_TC_TT.Controls.Remove(TabSet)
				End If
			Next
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
#End Region

	Public Sub _MeTop()
		Try
			' The first SetWindowPos call uses the topmost insert-after handle and the second uses
			' handle 0. Both calls pass the same flag value.
			SetWindowPos(Me.Handle, pos.HWND_TOPMOST, 0, 0, 0, 0, 1107)
			SetWindowPos(Me.Handle, 0, 0, 0, 0, 0, 1107)
		Catch ex As Exception
			_LogOut(ex)
		End Try
	End Sub
	Public Sub _MeShow()
		Try
			Me.Show()
		Catch ex As Exception
			_LogOut(ex)
		End Try

	End Sub
End Class
