Imports LorriVan
' 時計の描画と毎秒の処理 (FormMain のタイマー → _Time_Base_Work)
<Collection("UI")>
Public Class LorriVanClockTests

    ''' <summary>プログラム側: 分の記憶を消し、プログラムのタイマーが次の Base を処理するまで待つ</summary>
    Private Shared Sub NextBase()
        ' The private field is read and written by reflection on the running _FormMain. Setting it
        ' to -1 and waiting for any other value is how the loop tells that the timer has handled
        ' the next Base. If the value never changes, the method returns quietly after five seconds
        ' instead of failing.
        Dim f = GetType(FormMain).GetField("_PrvInt4", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        f.SetValue(_FormMain, -1)
        Dim limit = Now.AddSeconds(5)
        ' DoEvents lets queued window messages run on this thread while it waits, so work
        ' delivered through the message loop can still happen.
        Do While CInt(f.GetValue(_FormMain)) = -1 AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>分の変わり目を避け、今の分を HHmm00 で返す</summary>
    Private Shared Function ThisMinute() As Integer
        ' A minute change must not fall between the caller's setup and the timer's Base. After
        ' second 45 the thread sleeps (61 - second) seconds, landing at second 1 of the next
        ' minute. For example, at second 50 it sleeps 11 s. The return value is HHmm times 100, so
        ' 14:07 gives 140700.
        If Now.Second > 45 Then Threading.Thread.Sleep((61 - Now.Second) * 1000)
        Return CInt(Now.ToString("HHmm")) * 100
    End Function

    ''' <summary>
    ''' The face is drawn three times: analog only, digital only, then both. For each pass the entry
    ''' is "width x height", then ":", then whether more than 20 sampled pixels are non-transparent.
    ''' The entries are joined with ";".
    ''' </summary>
    Private Shared Function Face() As String
        Dim out As New List(Of String)
        For Each ad In {(True, False), (False, True), (True, True)}
            _RqAnalog = ad.Item1 : _RqDigital = ad.Item2
            ' _BMP is cleared so the size and ink read below come from what _Dsp draws for this
            ' mode, not from the previous pass.
            _BMP = Nothing
            _Dsp()
            Dim ink = 0
            ' Sampling every second column and row checks a quarter of the pixels, which is enough
            ' to tell an empty bitmap from a drawn one.
            For x = 0 To _BMP.Width - 1 Step 2
                For y = 0 To _BMP.Height - 1 Step 2
                    If _BMP.GetPixel(x, y).A > 0 Then ink += 1
                Next
            Next
            out.Add(_BMP.Width & "x" & _BMP.Height & ":" & (ink > 20))
        Next
        Return String.Join(";", out)
    End Function

    <Fact>
    Public Sub TheFaceIsDrawnAnalogDigitalAndBoth()
        Dim res = RunApp("LorriVan.exe", Sub(dir)
                                         End Sub, AddressOf Face).Split(";"c)
        ' The widths are taken from the text before "x". The combined face must be wider than
        ' either single face, and every entry must report ink.
        Dim w = res.Select(Function(r) CInt(r.Split("x"c)(0))).ToArray()
        Assert.All(res, Sub(r) Assert.EndsWith(":True", r))
        Assert.True(w(0) < w(2) AndAlso w(1) < w(2), String.Join(";", res))
    End Sub

    Private Shared Function Tasks() As String
        Dim cur = ThisMinute()
        ' DayOfWeek runs 0 to 6 from Sunday, and this turns it into tomorrow's day on a 1 to 7
        ' scale with Sunday as 1. On a Saturday (6) this gives (7 Mod 7) + 1 = 1. On a Wednesday
        ' (3) it gives 4 + 1 = 5. Task "b" is therefore limited to a day that is not today.
        Dim tomorrow = (CInt(Today.DayOfWeek) + 1) Mod 7 + 1
        _RqMsg_Scd_Full = False
        _TaskSetList.Clear()
        _TaskSetList.Add(New _TaskSet With {._Name = "a", ._Enable = True, ._ST = cur, ._Act = 3, ._ActData = "テスト"})
        _TaskSetList.Add(New _TaskSet With {._Name = "b", ._Enable = True, ._ST = cur, ._Act = 3, ._ActData = "除外", ._EnbDoW = True, ._DoW = New List(Of Integer)({tomorrow})})
        ' The sub-form count is taken before the Base so that the difference after hiding the
        ' dialog can be reported.
        Dim cnt = _SubFormCnt
        NextBase()
        ' The dialog must be visible with task "a"'s data. Task "b"'s text must not replace it,
        ' because its day rule excludes today.
        Dim first = _FormMsgDialog.Visible & "|" & Ctl(Of Label)(_FormMsgDialog, "_L_Scd").Text
        _FormMsgDialog.Hide()
        ' 一度出して隠したダイアログは、サブフォームの数を元に戻す
        first &= "|" & (_SubFormCnt - cnt)
        ' The minute memory is cleared again, so the same minute is processed twice. The dialog,
        ' already hidden, is expected to stay hidden: a task marked done does not fire again.
        NextBase()
        ' 週の最初の平日の規則は、カレンダーで選んだ日ではなく調べる日の週で決まる
        _SelDate = New Date(2026, 12, 16)
        Dim task = New _TaskSet With {._Enable = True, ._EnbWeekDay = True, ._Enb1stWeekDay = True}
        Dim intv = New _IntvSet With {._Enable = True, ._EnbWeekDay = True, ._Enb1stWeekDay = True}
        Dim rule = _DtChkTask(New Date(2026, 12, 14), task) & " " & _DtChkTask(New Date(2026, 12, 15), task) & " " &
                   _DtChkIntv(New Date(2026, 12, 14), intv) & " " & _DtChkIntv(New Date(2026, 12, 15), intv)
        Dim shown = _FormMsgDialog.Visible
        ' 表示時間つき (%lim:30%) のメッセージは印を除いて出し、クリックで閉じても、次のメッセージは設定の表示時間 (5秒) で閉じる
        _RqDispTime_Scd = 5
        _FormMsgDialog._Dlg_Show("%lim:30%a")
        Dim limited = Ctl(Of Label)(_FormMsgDialog, "_L_Scd").Text
        ' OnClick is protected on Control, so it is invoked by reflection to simulate a click on
        ' the label without a real mouse event.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Ctl(Of Label)(_FormMsgDialog, "_L_Scd"), {EventArgs.Empty})
        _FormMsgDialog._Dlg_Show("b")
        ' The private timer property is read by reflection. Its Interval is in milliseconds, so
        ' the 5-second setting shows as 5000.
        Dim tim = CType(GetType(FormMsgDialog).GetProperty("_Tim_Disp_Scd", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(_FormMsgDialog), Timers.Timer)
        Return first & "|" & _TaskSetList(0)._Done & "|" & _TaskSetList(1)._Done & "|" & shown & "|" & rule & "|" & limited & " " & tim.Interval
    End Function

    <Fact>
    Public Sub ADueTaskRunsOnceAndNotOnADayItsRulesExclude()
        ' The fields are, in order: dialog visible, label text, sub-form count change, "a" done,
        ' "b" done, dialog shown after the second Base, the four rule checks, and the limited
        ' label with the timer interval.
        Assert.Equal("True|テスト|0|True|False|False|True False True False|a 5000", RunApp("LorriVan.exe", Sub(dir)
                                                                         End Sub, AddressOf Tasks))
    End Sub

    ''' <summary>プログラム側: 時報の分を時報無効と有効で一度ずつ処理し、読み上げた文を見る</summary>
    Private Shared Function Chime() As String
        Dim cur = ThisMinute()
        Dim out As New List(Of String)
        _RqNoticeBell = False
        ' _PrvTalkTxt is cleared only once, before both passes. The pass with voice off must leave
        ' it empty for the voice-on pass to be measured.
        _PrvTalkTxt = ""
        For Each voice In {False, True}
            _RqVoice = voice
            ' Clearing this minute's entry in _TicsList makes the minute eligible again. Each pass
            ' expects it to be set back to True.
            _TicsList(cur) = False
            NextBase()
            ' With voice off nothing is expected to be spoken, so that pass just waits out its one
            ' second. With voice on it stops as soon as text appears.
            Dim limit = Now.AddSeconds(If(voice, 3, 1))
            Do While _PrvTalkTxt = "" AndAlso Now < limit
                Threading.Thread.Sleep(20)
            Loop
            ' The spoken text must start with the hour on a 12-hour count. 13:xx gives VAL=1, and
            ' 12:xx gives VAL=0.
            out.Add(_TicsList(cur) & " " & _PrvTalkTxt.StartsWith("<NUMK VAL=" & Now.Hour Mod 12 & " COUNTER=じ>"))
        Next
        Return String.Join("|", out)
    End Function

    <Fact>
    Public Sub AnIntervalTickSpeaksTheTimeOnlyWithVoiceOn()
        Assert.Equal("True False|True True", RunApp("LorriVan.exe", Sub(dir)
                                                                    End Sub, AddressOf Chime))
    End Sub

    ''' <summary>プログラム側: 予告つきの予定で秒読みが始まり、天気の行が無くても時計の絵にその行が足されること</summary>
    Private Shared Function Notice() As String
        ' The schedule is read before the Base so the countdown can arm. The bitmap height is
        ' taken first so growth from the added line can be detected.
        _DB._Read_Scd(Today)
        Dim h = _BMP.Height
        NextBase()
        Pump(500)
        ' _OverMsg is expected to hold the item name and the comment separated by a space.
        Return _TScdOvrRun & "|" & _OverMsg & "|" & (_BMP.Height > h)
    End Function

    <Fact>
    Public Sub AScheduleWithNoticeMinutesArmsTheCountdown()
        Assert.Equal("True|会議 打合せ|True", RunApp("LorriVan.exe",
                                           Sub(dir)
                                               Dim db = Path.Combine(UseScheduler(dir, "Schedule Over Weather=True" & vbCrLf), "OzScheduler7.sqlite")
                                               MakeV7(db)
                                               ' ThisMinute is called only for its wait, so the
                                               ' start computed next stays exactly five minutes
                                               ' after the current minute. That matches the notice
                                               ' time of 5 in the inserted row.
                                               ThisMinute()
                                               Dim start = Today.AddHours(Now.Hour).AddMinutes(Now.Minute + 5)
                                               Exec(db, "INSERT INTO アイテムマスター (アイテムNo,アイテム名,有効) VALUES (1,'会議',1);
                                                         INSERT INTO 予定データ (開始日時,終了日時,アイテムNo,開始時動作,予告時間,終了時動作,コメント) VALUES (@p0, @p1, 1, 0, 5, 0, '打合せ')",
                                                    start, start.AddHours(1))
                                           End Sub, AddressOf Notice))
    End Sub

    ''' <summary>
    ''' Pump keeps the message loop running for ms milliseconds, unlike a plain Sleep.
    ''' </summary>
    Private Shared Sub Pump(ms As Integer)
        Dim limit = Now.AddMilliseconds(ms)
        Do While Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>プログラム側: アラームのタスクを鳴らし、設定の OK の後も制限 (分) の前は鳴り続けること</summary>
    Private Shared Function AlarmLimit() As String
        Dim cur = ThisMinute()
        _TaskSetList.Clear()
        _TaskSetList.Add(New _TaskSet With {._Name = "a", ._Enable = True, ._ST = cur, ._Act = 9, ._ActData = ""})
        NextBase()
        Dim started = _TAlarmRun
        ' Opening the settings through the tray menu and pressing OK covers the path that reloads
        ' settings. The alarm, limited to 1 minute by the settings file, must still be running 2.5
        ' s later.
        _FormMain.ContextMenuStrip.Items("_MI_Setting").PerformClick()
        Ctl(Of Button)(_FormOpt, "_B_OK").PerformClick()
        Pump(2500)
        Return started & "|" & _TAlarmRun
    End Function

    <Fact>
    Public Sub AnAlarmLastsItsLimitInMinutes()
        Assert.Equal("True|True", RunApp("LorriVan.exe", Sub(dir) WriteSjis(Path.Combine(dir, "LorriVan.txt"), "Alarm Limit Time=1" & vbCrLf),
                                         AddressOf AlarmLimit))
    End Sub

    ''' <summary>プログラム側: 確認つきのシャットダウンのタスクで確認画面が秒読みし、取消で止まること</summary>
    Private Shared Function ConfirmedShutdown() As String
        Dim cur = ThisMinute()
        ' With a confirmation time of 1, after about 1.5 s of pumping the label is expected to
        ' read 0 minutes and 50-something seconds.
        _RqConf = True : _RqConfTime = 1
        _TaskSetList.Clear()
        _TaskSetList.Add(New _TaskSet With {._Name = "a", ._Enable = True, ._ST = cur, ._Act = 4, ._ActData = ""})
        NextBase()
        Pump(1500)
        Dim res = _FormShutDown.Visible & "|" & Ctl(Of Label)(_FormShutDown, "_L_Warn").Text
        ' Cancel must hide the confirmation form; the test expects False as the last field.
        Ctl(Of Button)(_FormShutDown, "_B_Cnl").PerformClick()
        Return res & "|" & _FormShutDown.Visible
    End Function

    <Fact>
    Public Sub AConfirmedShutdownTaskCountsDown()
        Assert.Matches("^True\|後0分5[0-9]秒でシャットダウンします\|False$", RunApp("LorriVan.exe", Sub(dir)
                                                                                       End Sub, AddressOf ConfirmedShutdown))
    End Sub

    ''' <summary>プログラム側: プレイリストを順に送る</summary>
    Private Shared Function PlayInOrder() As String
        Dim out As New List(Of String)
        ' Random play is off and the position starts at 0, so the order depends only on the list.
        _RqRandam = False : _PlayListPos = 0
        _PlayList.Clear()
        For Each n In {"a.mp3", "b.mp3", "c.mp3"}
            _PlayList.Add(n, False)
        Next
        ' Four feeds over three entries check wrap-around: the fourth URL is expected to be a.mp3
        ' again.
        For i = 1 To 4
            _Feed_Play()
            out.Add(_WMP_MP3.URL)
        Next
        _Stop_Play()
        Return String.Join(",", out)
    End Function

    <Fact>
    Public Sub ThePlaylistPlaysItsEntriesInTurn()
        Assert.Equal("a.mp3,b.mp3,c.mp3,a.mp3", RunApp("LorriVan.exe", Sub(dir)
                                                                       End Sub, AddressOf PlayInOrder))
    End Sub

    ''' <summary>プログラム側: 一時タイマーのメニューから2ページのタイマーセットを読み込む</summary>
    Private Shared Function LoadTimerSet() As String
        _FormTempTim.Show()
        Dim cms = _FormTempTim.ContextMenuStrip
        ' OnOpening is protected, so it is invoked by reflection. Raising Opening lets the menu
        ' build its items before the "two" entry is looked up.
        GetType(ToolStripDropDown).GetMethod("OnOpening", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(cms, {New ComponentModel.CancelEventArgs})
        cms.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "two").PerformClick()
        ' IntTime packs hours, minutes and seconds as H*10000 + M*100 + S. So 1:30:15 gives 13015,
        ' 0:05:00 gives 500, and the target 21:45 gives 214500.
        Return String.Join(";", {"01", "02"}.Select(Function(n) Ctl(Of OzUD.OzUD)(_FormTempTim, "_UD_Elapse_" & n).IntTime & " " &
                                                            CStr(Ctl(Of ComboBox)(_FormTempTim, "_CbBx_Act_" & n).SelectedValue) & " " &
                                                            Ctl(Of TextBox)(_FormTempTim, "_TB_Data_" & n).Text)) & ";" & Ctl(Of OzUD.OzUD)(_FormTempTim, "_UD_Target_02").IntTime
    End Function

    <Fact>
    Public Sub ATwoPageTimerSetLoadsPageByPage()
        ' page builds one page block of a timer-set file, ending with a blank line that separates
        ' pages.
        Dim page = Function(n As String, mode As String, h As Integer, m As Integer, s As Integer, act As Integer, data As String) _
                       "Page Number=" & n & vbCrLf & "Mode=" & mode & vbCrLf & "Time Hour=21" & vbCrLf & "Time Minute=45" & vbCrLf &
                       "Elaps Hour=" & h & vbCrLf & "Elaps Minute=" & m & vbCrLf & "Elaps Second=" & s & vbCrLf &
                       "Operation=" & act & vbCrLf & "Data=" & data & vbCrLf & vbCrLf
        ' 設定時刻のページは保存した時刻 (21:45) で読み込まれる
        Assert.Equal("13015 3 お茶;500 0 ;214500", RunApp("LorriVan.exe",
                                                  Sub(dir)
                                                      Directory.CreateDirectory(Path.Combine(dir, "TimerSet"))
                                                      ' The file is written in code page 932, as the
                                                      ' program's other text files are.
                                                      WriteSjis(Path.Combine(dir, "TimerSet", "two.txt"), "Repeat=False" & vbCrLf & "Hide At Start=False" & vbCrLf & vbCrLf &
                                                                page("01", "Elapse", 1, 30, 15, 3, "お茶") & page("02", "Target", 0, 5, 0, 0, ""))
                                                  End Sub, AddressOf LoadTimerSet))
    End Sub

    ''' <summary>プログラム側: 天気のページを読んだ後、時計の絵に天気の色 (Lime) があること</summary>
    Private Shared Function WeatherColour() As String
        Dim limit = Now.AddSeconds(10)
        ' The weather page is loaded after start-up, so the body waits up to ten seconds for the
        ' weather bitmap instead of drawing at once.
        Do While _BMP_Weather Is Nothing AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        _Dsp()
        Dim lime = 0
        ' Every pixel is checked, and only an exact ARGB match with Lime counts.
        For x = 0 To _BMP.Width - 1
            For y = 0 To _BMP.Height - 1
                If _BMP.GetPixel(x, y).ToArgb = Color.Lime.ToArgb Then lime += 1
            Next
        Next
        Return _WeatherValid & " " & (lime > 20)
    End Function

    <Fact>
    Public Sub TheWeatherLineIsDrawnInColorWeather()
        Assert.Equal("True True", RunApp("LorriVan.exe",
                                         Sub(dir)
                                             Dim cells = Function(c As String) String.Concat(Enumerable.Repeat(c, 8))
                                             Dim day = "<th>天気</th>" & cells("<img src=""a.svg"" alt=""晴"" width=""36"">") & "<th>気温</th>" & cells("<td>10℃</td>")
                                             File.WriteAllText(Path.Combine(dir, "w.html"), "3時間毎<ul class=""weather_address_box""><th>時間</th><td>0</td>" & day & "<h3>明日</h3>" & day)
                                             ' The colour is written as its signed ARGB integer,
                                             ' the same form that the other colour settings
                                             ' round-trip through.
                                             WriteSjis(Path.Combine(dir, "LorriVan.txt"), "Use Weather=True" & vbCrLf & "City=file://" & Path.Combine(dir, "w.html") & vbCrLf &
                                                       "Color Weather=" & Color.Lime.ToArgb & vbCrLf)
                                         End Sub, AddressOf WeatherColour))
    End Sub

End Class
