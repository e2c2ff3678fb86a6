Imports LorriVan
' 時計の描画と毎秒の処理 (FormMain のタイマー → _Time_Base_Work)
<Collection("UI")>
Public Class LorriVanClockTests

    ''' <summary>プログラム側: 分の記憶を消し、プログラムのタイマーが次の Base を処理するまで待つ</summary>
    Private Shared Sub NextBase()
        Dim f = GetType(FormMain).GetField("_PrvInt4", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        f.SetValue(_FormMain, -1)
        Dim limit = Now.AddSeconds(5)
        Do While CInt(f.GetValue(_FormMain)) = -1 AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>分の変わり目を避け、今の分を HHmm00 で返す</summary>
    Private Shared Function ThisMinute() As Integer
        If Now.Second > 45 Then Threading.Thread.Sleep((61 - Now.Second) * 1000)
        Return CInt(Now.ToString("HHmm")) * 100
    End Function

    Private Shared Function Face() As String
        Dim out As New List(Of String)
        For Each ad In {(True, False), (False, True), (True, True)}
            _RqAnalog = ad.Item1 : _RqDigital = ad.Item2
            _BMP = Nothing
            _Dsp()
            Dim ink = 0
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
        Dim w = res.Select(Function(r) CInt(r.Split("x"c)(0))).ToArray()
        Assert.All(res, Sub(r) Assert.EndsWith(":True", r))
        Assert.True(w(0) < w(2) AndAlso w(1) < w(2), String.Join(";", res))
    End Sub

    Private Shared Function Tasks() As String
        Dim cur = ThisMinute()
        Dim tomorrow = (CInt(Today.DayOfWeek) + 1) Mod 7 + 1
        _RqMsg_Scd_Full = False
        _TaskSetList.Clear()
        _TaskSetList.Add(New _TaskSet With {._Name = "a", ._Enable = True, ._ST = cur, ._Act = 3, ._ActData = "テスト"})
        _TaskSetList.Add(New _TaskSet With {._Name = "b", ._Enable = True, ._ST = cur, ._Act = 3, ._ActData = "除外", ._EnbDoW = True, ._DoW = New List(Of Integer)({tomorrow})})
        NextBase()
        Dim first = _FormMsgDialog.Visible & "|" & Ctl(Of Label)(_FormMsgDialog, "_L_Scd").Text
        _FormMsgDialog.Hide()
        NextBase()
        Return first & "|" & _TaskSetList(0)._Done & "|" & _TaskSetList(1)._Done & "|" & _FormMsgDialog.Visible
    End Function

    <Fact>
    Public Sub ADueTaskRunsOnceAndNotOnADayItsRulesExclude()
        Assert.Equal("True|テスト|True|False|False", RunApp("LorriVan.exe", Sub(dir)
                                                                         End Sub, AddressOf Tasks))
    End Sub

    Private Shared Function Chime() As String
        Dim cur = ThisMinute()
        _RqNoticeBell = False
        _TicsList(cur) = False
        _PrvTalkTxt = ""
        NextBase()
        Dim limit = Now.AddSeconds(3)
        Do While _PrvTalkTxt = "" AndAlso Now < limit
            Threading.Thread.Sleep(20)
        Loop
        Return _TicsList(cur) & "|" & _PrvTalkTxt.StartsWith("<NUMK VAL=" & If(Now.Hour > 12, Now.Hour - 12, Now.Hour) & " COUNTER=じ>")
    End Function

    <Fact>
    Public Sub AnIntervalTickSpeaksTheTime()
        Assert.Equal("True|True", RunApp("LorriVan.exe", Sub(dir)
                                                         End Sub, AddressOf Chime))
    End Sub

    Private Shared Function Notice() As String
        _DB._Read_Scd(Today)
        NextBase()
        Return _TScdOvrRun & "|" & _OverMsg
    End Function

    <Fact>
    Public Sub AScheduleWithNoticeMinutesArmsTheCountdown()
        Assert.Equal("True|会議 打合せ", RunApp("LorriVan.exe",
                                           Sub(dir)
                                               Dim db = Path.Combine(UseScheduler(dir, "Schedule Over Weather=True" & vbCrLf), "OzScheduler7.sqlite")
                                               MakeV7(db)
                                               ThisMinute()
                                               Dim start = Today.AddHours(Now.Hour).AddMinutes(Now.Minute + 5)
                                               Exec(db, "INSERT INTO アイテムマスター (アイテムNo,アイテム名,有効) VALUES (1,'会議',1);
                                                         INSERT INTO 予定データ (開始日時,終了日時,アイテムNo,開始時動作,予告時間,終了時動作,コメント) VALUES (@p0, @p1, 1, 0, 5, 0, '打合せ')",
                                                    start, start.AddHours(1))
                                           End Sub, AddressOf Notice))
    End Sub

End Class
