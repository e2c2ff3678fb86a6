' Handles the program's spoken time announcements, scheduled speech, looping alarm and notices,
' and saves interval settings and loads a play list. _Make_Tick fills _TicsList with today's
' announcement times, built from the default interval and reshaped by each enabled interval set.
' _TalkTime turns a time into tagged speech text on _QVoice, and _Talk_Scd moves _TalkScdList onto
' that same queue from a new thread. _VoiceWork rewrites one text into the form the AquesTalkDa
' engine reads, sets the volume, speaks synchronously and then pulses _LockVoice. The public flags
' and lock objects are shared across threads, and the _InTalk that callers set is cleared in
' _VoiceWork's Finally block.
Imports System.Data.SQLite
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading
Imports OzSPI._MainSPI
Imports OzUD._Main
Imports WMPLib
Partial Module Module1
    ''' <summary>
    ''' When False, _Talk_Scd_Sub first waits for a pulse on _LockSound before it queues any text.
    ''' </summary>
    Public _BGW_Ready As Boolean
    Public _CurVolL As Integer
    Public _CurVolR As Integer
    ''' <summary>
    ''' True speaks hours 0 to 23; False subtracts 12 from hours of 12 and later.
    ''' </summary>
    Public _Rq24HV As Boolean
    Public _DftIntv As Integer
    Public _IncVolCnt As Integer
    Public _InAlarm As Boolean
    Public _InMP3Play As Boolean
    Public _InNotice As Boolean
    Public _InTalk As Boolean
    Public _InVoice As Boolean
    Public _TAlarmRun As Boolean
    Public _TIncVolRun As Boolean
    Public _TNoticeRun As Boolean
    ''' <summary>
    ''' Last time handled by _TalkTime, as hour*10000+minute*100; a repeat of it is ignored unless
    ''' forced.
    ''' </summary>
    Public _PrvTalkIntTime As Integer
    ''' <summary>
    ''' While True, muted interval sets no longer silence _TalkTime.
    ''' </summary>
    Public _NIClk As Boolean
    Public _PrvTalkTxtTime As DateTime

    Public _PrvNotice As DateTime
    Public _RqAlarmVol1 As Integer
    ''' <summary>
    ''' With _RqOffset set, _Make_Tick judges both today's date and the current time as now plus
    ''' _RqOffsetTime minutes.
    ''' </summary>
    Public _RqOffset As Boolean
    Public _RqOffsetTime As Integer
    Public _RqVoiceVol As Integer
    Public _TestAlarm As Boolean
    Public _TickPos As Integer
    ''' <summary>
    ''' Milliseconds chosen by _Notice_Time: the wait until second 57, or 100.
    ''' </summary>
    Public _TNoticeInt As Long
    Public _WMP_Alarm As WMPLib.WindowsMediaPlayer
    ''' <summary>
    ''' A Declare without Ansi or Unicode marshals the text as ANSI, and VBByRefStr passes it by
    ''' reference; _VoiceWork calls it with speed 90.
    ''' </summary>
    Public Declare Function AquesTalkDa_PlaySync Lib "AquesTalkDa" (<MarshalAs(UnmanagedType.VBByRefStr)> ByRef VoiceData As String, ByVal Speed As Integer) As Integer
    ''' <summary>
    ''' Key is a time of day as hour*10000+minute*100 (13:45 is 134500); the value turns True once
    ''' _Make_Tick finds that time already past.
    ''' </summary>
    Public _TicsList As SortedList(Of Integer, Boolean)
    ''' <summary>
    ''' Keyed by the trimmed line text, so a second identical line cannot be added.
    ''' </summary>
    Public _PlayList As SortedList(Of String, Boolean)
    Public _TalkScdList As List(Of String)
    ''' <summary>
    ''' _LockSound, _LockNotice and _LockVoice serve as monitors for Wait/Pulse signals between
    ''' threads.
    ''' </summary>
    Public _LockSound As Object
    Public _LockNotice As Object
    Public _LockVoice As Object
    ''' <summary>
    ''' Producers enqueue only while holding this queue's monitor, and pulse it after adding.
    ''' </summary>
    Public _QVoice As Queue(Of String)
    ''' <summary>
    ''' Rewrites the interval file in code page 932 with one block per set, in list order, between a
    ''' "[Set n]name" header and "[End of Set]". An empty list deletes the file instead of leaving
    ''' an empty one.
    ''' </summary>
    Public Sub _Write_Intv()
        Try
            If _IntvSetList.Count > 0 Then
                Using _Wk As New StreamWriter(_MyPath & "\LorriVan_Interval.txt", False, Encoding.GetEncoding(932))
                    For cnt As Integer = 0 To _IntvSetList.Count - 1
                        ' _WkIntvSet is module-level scratch that _Make_Tick also uses, so these
                        ' two must not run at the same time.
                        _WkIntvSet = _IntvSetList(cnt)
                        _Wk.WriteLine("[Set " & cnt.ToString & "]" & _WkIntvSet._Name)
                        _Wk.WriteLine("Enabled=" & _WkIntvSet._Enable.ToString)
                        _Wk.WriteLine("StartTime=" & _WkIntvSet._ST.ToString)
                        _Wk.WriteLine("EndTime=" & _WkIntvSet._ET.ToString)
                        _Wk.WriteLine("Holiday=" & _WkIntvSet._EnbHoliDay.ToString)
                        _Wk.WriteLine("Not Holiday=" & _WkIntvSet._EnbWeekDay.ToString)
                        _Wk.WriteLine("Last Day=" & _WkIntvSet._EnbLastDay.ToString)
                        _Wk.WriteLine("Use Day Of Week=" & _WkIntvSet._EnbDoW.ToString)
                        Dim _ls As String = ""
                        ' Day-of-week entries are joined with commas, and the trailing comma is
                        ' cut off; a Nothing or empty list writes "Day Of Week=" with no value.
                        If _WkIntvSet._DoW IsNot Nothing AndAlso _WkIntvSet._DoW.Count > 0 Then
                            For cnt2 As Integer = 0 To _WkIntvSet._DoW.Count - 1
                                _ls &= _WkIntvSet._DoW(cnt2).ToString & ","
                            Next
                            _ls = _ls.Substring(0, _ls.Length - 1)
                        End If
                        _Wk.WriteLine("Day Of Week=" & _ls)
                        _Wk.WriteLine("Use Day=" & _WkIntvSet._EnbDays.ToString)
                        _ls = ""
                        If _WkIntvSet._Days IsNot Nothing AndAlso _WkIntvSet._Days.Count > 0 Then
                            For cnt2 As Integer = 0 To _WkIntvSet._Days.Count - 1
                                _ls &= _WkIntvSet._Days(cnt2).ToString & ","
                            Next
                            _ls = _ls.Substring(0, _ls.Length - 1)
                        End If
                        _Wk.WriteLine("Days=" & _ls)
                        _Wk.WriteLine("Mute=" & _WkIntvSet._Mute.ToString)
                        _Wk.WriteLine("Interval=" & _WkIntvSet._Intv.ToString)
                        _Wk.WriteLine("[End of Set]")
                        _Wk.WriteLine()
                    Next
                End Using
            Else
                If File.Exists(_MyPath & "\LorriVan_Interval.txt") = True Then
                    File.Delete(_MyPath & "\LorriVan_Interval.txt")
                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds _TicsList from scratch, then marks the times already passed and sets _TickPos to
    ''' the last of them.
    ''' </summary>
    Public Sub _Make_Tick()
        Try
            Dim _Tick As Integer
            Dim _Chk As Boolean
            Dim _SPos As Integer
            _TicsList.Clear()
            ' Default ticks start one _DftIntv after midnight and stop once the date rolls over.
            ' With 30 minutes that gives 3000 through 233000, and midnight itself is never added.
            Dim _Dt As DateTime = DateValue(Today.ToString("yyyy/MM/dd") & " 00:00:00")
            Do While True
                _Dt = DateAdd(DateInterval.Minute, _DftIntv, _Dt)
                If _RqOffset Then
                    If _Dt.Date <> Now.AddMinutes(_RqOffsetTime).Date Then Exit Do
                Else
                    If _Dt.Date <> Now.Date Then Exit Do
                End If
                _Tick = (_Dt.Hour * 10000) + (_Dt.Minute * 100)
                If _TicsList.ContainsKey(_Tick) = False Then _TicsList.Add(_Tick, False)
            Loop
            If _IntvSetList.Count > 0 Then
                For cnt As Integer = 0 To _IntvSetList.Count - 1
                    _WkIntvSet = _IntvSetList(cnt)
                    ' Each enabled set that _DtChkIntv accepts for today first clears the default
                    ' ticks strictly inside its range; ST and ET themselves survive.
                    If _WkIntvSet._Enable AndAlso _DtChkIntv(Today, _WkIntvSet) Then
                        Dim _Cnt As Integer = 0
                        Do While True
                            _Chk = False
                            ' After each RemoveAt, the scan restarts at the same index, because
                            ' the later keys have moved down one place.
                            If _Cnt = _TicsList.Count Then Exit Do
                            For ck As Integer = _Cnt To _TicsList.Count - 1
                                If _TicsList.Keys(ck) > _WkIntvSet._ST AndAlso _TicsList.Keys(ck) < _WkIntvSet._ET Then
                                    _TicsList.RemoveAt(ck)
                                    _Chk = True
                                    _Cnt = ck
                                    Exit For
                                End If
                            Next
                            If _Chk = False Then Exit Do
                        Loop
                        ' A set that is not muted then adds its start, its end and every _Intv
                        ' minutes between them. With 090000 to 100000 and 20 minutes, that gives
                        ' 090000, 092000, 094000 and 100000.
                        If _WkIntvSet._Mute = False Then
                            If _TicsList.ContainsKey(_WkIntvSet._ST) = False Then _TicsList.Add(_WkIntvSet._ST, False)
                            If _TicsList.ContainsKey(_WkIntvSet._ET) = False Then _TicsList.Add(_WkIntvSet._ET, False)
                            _Dt = _IntTime2Dt(_WkIntvSet._ST)
                            Do While True
                                _Dt = DateAdd(DateInterval.Minute, _WkIntvSet._Intv, _Dt)
                                If _Dt >= _IntTime2Dt(_WkIntvSet._ET) Then Exit Do
                                _Tick = (_Dt.Hour * 10000) + (_Dt.Minute * 100)
                                If _TicsList.ContainsKey(_Tick) = False Then _TicsList.Add(_Tick, False)
                            Loop
                        End If
                    End If
                Next
            End If
            ' Keys are sorted, so each match overwrites _TickPos and it ends at the last passed
            ' tick. At 10:07 (SPos 100700), 100000 is marked True, but 101000 is not.
            _TickPos = 0
            If _TicsList.Count > 0 Then
                If _RqOffset Then
                    _SPos = (Now.AddMinutes(_RqOffsetTime).Hour * 10000) + (Now.AddMinutes(_RqOffsetTime).Minute * 100)
                Else
                    _SPos = (Now.Hour * 10000) + (Now.Minute * 100)
                End If
                For cnt As Integer = 0 To _TicsList.Count - 1
                    If _TicsList.Keys(cnt) < _SPos Then
                        _TickPos = cnt
                        _TicsList(_TicsList.Keys(cnt)) = True
                    End If
                Next
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Returns at once when nothing is scheduled; otherwise it sets _InTalk before the thread
    ''' starts, so callers see speech as pending right away.
    ''' </summary>
    Public Sub _Talk_Scd()
        Try
            If _TalkScdList.Count = 0 Then Exit Sub
            _InTalk = True
            Dim _Th As New Thread(AddressOf _Talk_Scd_Sub)
            _Th.Start()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on its own thread. It waits out the sound and notice stages, then hands all scheduled
    ''' texts to _QVoice in one step.
    ''' </summary>
    Public Sub _Talk_Scd_Sub()
        Try
            If _BGW_Ready = False Then
                ' After its own Wait returns, it pulses _LockSound again so that another waiter on
                ' the same lock is woken too.
                If Monitor.TryEnter(_LockSound) = True Then
                    Monitor.Wait(_LockSound)
                    Monitor.Pulse(_LockSound)
                    Monitor.Exit(_LockSound)
                End If
            End If
            If _InNotice = True Then
                SyncLock _LockNotice
                    If Monitor.TryEnter(_LockNotice) = True Then
                        Monitor.Wait(_LockNotice)
                        Monitor.Pulse(_LockNotice)
                        Monitor.Exit(_LockNotice)
                    End If
                End SyncLock
            End If
            ' If another thread holds _QVoice, TryEnter fails at once and _TalkScdList is left
            ' untouched for a later call.
            If Monitor.TryEnter(_QVoice) = True Then
                For Each _Txt As String In _TalkScdList
                    _QVoice.Enqueue(_Txt)
                Next
                _TalkScdList.Clear()
                Monitor.Pulse(_QVoice)
                Monitor.Exit(_QVoice)
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Builds speech for _RqTime with NUMK tags whose counters are the hour and minute readings,
    ''' and enqueues it. 9:00 gives a single hour tag, and 13:05 in 12-hour mode gives hour 1 then
    ''' minute 5.
    ''' </summary>
    Public Sub _TalkTime(ByVal _RqTime As DateTime, ByVal _Force As Boolean)
        Try
            Dim _RqIntTime As Integer = (_RqTime.Hour * 10000) + (_RqTime.Minute * 100)
            Dim _Hour As Integer = _RqTime.Hour
            Dim _Minute As Integer = _RqTime.Minute
            If _RqIntTime = _PrvTalkIntTime AndAlso _Force = False Then Exit Sub
            ' The time is recorded before the mute check, so a silenced time is also not retried
            ' within the same minute.
            _PrvTalkIntTime = _RqIntTime
            Dim _Work As String = ""
            ' Unless forced, or unless _NIClk is set, any enabled muted set whose range includes
            ' this time, with both ends counted, suppresses the announcement.
            If _Force = False AndAlso _IntvSetList.Count > 0 Then
                For _IX As Integer = 0 To _IntvSetList.Count - 1
                    If _NIClk = False _
                    AndAlso _IntvSetList(_IX)._Enable = True _
                    AndAlso _IntvSetList(_IX)._Mute = True _
                    AndAlso _RqIntTime >= _IntvSetList(_IX)._ST _
                    AndAlso _RqIntTime <= _IntvSetList(_IX)._ET Then Exit Sub
                Next
            End If
            If _Minute = 0 Then
                If _Rq24HV = True Then
                    _Work = "<NUMK VAL=" & _Hour.ToString & " COUNTER=じ>。"
                Else
                    If _Hour < 12 Then
                        _Work = "<NUMK VAL=" & _Hour.ToString & " COUNTER=じ>。"
                    Else
                        _Work = "<NUMK VAL=" & (_Hour - 12).ToString & " COUNTER=じ>。"
                    End If
                End If
            Else
                If _Rq24HV = True Then
                    _Work = "<NUMK VAL=" & _Hour.ToString & " COUNTER=じ>;<NUMK VAL=" & _Minute.ToString & " COUNTER=ふん>。"
                Else
                    If _Hour < 12 Then
                        _Work = "<NUMK VAL=" & _Hour.ToString & " COUNTER=じ>;<NUMK VAL=" & _Minute.ToString & " COUNTER=ふん>。"
                    Else
                        _Work = "<NUMK VAL=" & (_Hour - 12).ToString & " COUNTER=じ>;<NUMK VAL=" & _Minute.ToString & " COUNTER=ふん>。"
                    End If
                End If
            End If
            ' If the queue's monitor is busy, this announcement is dropped, and since
            ' _PrvTalkIntTime is already set it is not tried again this minute.
            If Monitor.TryEnter(_QVoice) = True Then
                ' The "%Force%" prefix travels through the queue with the text, and _VoiceWork
                ' strips it before speaking.
                If _Force = True Then _Work = "%Force%" & _Work
                _QVoice.Enqueue(_Work)
                _Work = ""
                Monitor.Pulse(_QVoice)
                Monitor.Exit(_QVoice)
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Converts one text into engine input, speaks it synchronously at the voice volume and then
    ''' restores the previous state. Reaching Finally, including through the empty-text exit inside
    ''' Try, clears _InTalk and _InVoice and pulses one waiter on _LockVoice.
    ''' </summary>
    Public Sub _VoiceWork(ByVal _Data As String)
        ' A call while _InVoice is set leaves without speaking, and without clearing the flags
        ' of the call that is speaking.
        If _InVoice Then Exit Sub
        Try
            Dim _Wait As Boolean = False
            Dim _Rtn As Integer
            Dim _OldR As Integer
            Dim _OldL As Integer
            If (_Data Is Nothing) OrElse (_Data = "") Then Exit Sub
            If _Data.StartsWith("%Force%") Then
                _Data = _Data.Substring(7)
            End If
            _PrvTalkTxtTime = Now
            _InVoice = True
            Dim _Work As String = ""
            ' Playback that is running is paused for the speech and resumed on both the normal
            ' path and the volume-refused path.
            If _InMP3Play = True Then
                _Wait = True
                _Pause_Play()
            End If
            _Data = _Data.Replace(vbCrLf, "､")
            _Data = _Data.Replace("今日は", "きょうわ、")
            _Data = _Data.Replace("きょうは", "きょうわ、")
            ' The placeholders %dow%, %date% and %time% match in any letter case, since the check
            ' lowers the text and Replace uses CompareMethod.Text.
            If _Data.ToLower.Contains("%dow%") Then
                Select Case Today.DayOfWeek
                    Case DayOfWeek.Monday
                        _Work = "げつようび"
                    Case DayOfWeek.Tuesday
                        _Work = "かようび"
                    Case DayOfWeek.Wednesday
                        _Work = "すいようび"
                    Case DayOfWeek.Thursday
                        _Work = "もくようび"
                    Case DayOfWeek.Friday
                        _Work = "きんようび"
                    Case DayOfWeek.Saturday
                        _Work = "どようび"
                    Case DayOfWeek.Sunday
                        _Work = "にちようび"
                End Select
                _Data = Replace(_Data, "%dow%", _Work, 1, -1, CompareMethod.Text)
            End If
            If _Data.ToLower.Contains("%date%") Then
                _Work = "<NUMK VAL=" & Today.Month.ToString & " COUNTER=がつ>、<NUMK VAL=" & Today.Day.ToString & " COUNTER=にち>"
                _Data = Replace(_Data, "%date%", _Work, 1, -1, CompareMethod.Text)
            End If
            If _Data.ToLower.Contains("%time%") Then
                _Work = "<NUMK VAL=" & Now.Hour.ToString & " COUNTER=じ>、<NUMK VAL=" & Now.Minute.ToString & " COUNTER=ふん>"
                _Data = Replace(_Data, "%time%", _Work, 1, -1, CompareMethod.Text)
            End If
            ' Full-width tag text and digits are turned into ASCII, so NUMK tags typed in full
            ' width are recognised by the check that follows.
            _Data = _Data.Replace("＜", "<")
            _Data = _Data.Replace("＞", ">")
            _Data = _Data.Replace("ＮＵＭＫ　ＶＡＬ＝", "NUMK VAL=")
            _Data = _Data.Replace("　ＣＯＵＮＴＥＲ＝", " COUNTER=")
            _Data = _Data.Replace("１", "1")
            _Data = _Data.Replace("２", "2")
            _Data = _Data.Replace("３", "3")
            _Data = _Data.Replace("４", "4")
            _Data = _Data.Replace("５", "5")
            _Data = _Data.Replace("６", "6")
            _Data = _Data.Replace("７", "7")
            _Data = _Data.Replace("８", "8")
            _Data = _Data.Replace("９", "9")
            _Data = _Data.Replace("０", "0")
            ' Text that already holds NUMK tags skips the rewriting below and goes straight to
            ' _Get_Kana.
            If _Data.Contains("<NUMK VAL=") = False Then
                ' Widening converts ASCII letters, digits and symbols to full width, so only the
                ' full-width replacements below need to be listed. The NUM tags inserted next are
                ' ASCII, so those replacements leave them alone.
                _Data = StrConv(_Data, VbStrConv.Wide).ToLower
                Dim _NumList() As String = {"０", "１", "２", "３", "４", "５", "６", "７", "８", "９"}
                ' Each digit run is wrapped as <NUM VAL=n> with narrow digits. For example,
                ' "ａｂ１２ｃ" becomes "ａｂ<NUM VAL=12>ｃ".
                Do While True
                    ' _St has no initialiser, so it keeps its value across loop passes, and that
                    ' is how the scan resumes after the last inserted tag.
                    Dim _St As Integer
                    Dim _In As Boolean = False
                    Dim _Et As Integer
                    Dim _Ed As Boolean = False
                    For _IX As Integer = _St To _Data.Length - 1
                        Dim _ch As String = _Data.Substring(_IX, 1)
                        If _In = False AndAlso Array.IndexOf(_NumList, _ch) > -1 Then
                            _In = True
                            _St = _IX
                        ElseIf _In = True AndAlso Array.IndexOf(_NumList, _ch) = -1 Then
                            _Et = _IX
                            Dim _Dt1 As String = _Data.Substring(0, _St)
                            Dim _Dt2 As String = StrConv(_Data.Substring(_St, _Et - _St), VbStrConv.Narrow)
                            Dim _Dt3 As String = _Data.Substring(_Et)
                            Dim _Dt As String = _Dt1 & "<NUM VAL=" & _Dt2 & ">" & _Dt3
                            ' The inserted text adds 9 characters before the digits and 1 after,
                            ' so the first character after ">" sits at _Et+10.
                            _St = _Et + 10
                            _Data = _Dt
                            _In = False
                            Exit For
                        ElseIf _IX = _Data.Length - 1 Then
                            _Ed = True
                        End If
                    Next
                    ' A run that reaches the end of the text never meets a non-digit, so it is
                    ' closed here without a trailing character.
                    If _In = True Then
                        Dim _Dt1 As String = _Data.Substring(0, _St)
                        Dim _Dt2 As String = StrConv(_Data.Substring(_St, _Data.Length - _St), VbStrConv.Narrow)
                        Dim _Dt As String = _Dt1 & "<NUM VAL=" & _Dt2 & ">"
                        _Data = _Dt
                        _Ed = True
                    End If
                    If _Ed = True Then Exit Do
                Loop
                _Data = _Data.Replace("ａ", "えい")
                _Data = _Data.Replace("ｂ", "びい")
                _Data = _Data.Replace("ｃ", "しい")
                _Data = _Data.Replace("ｄ", "でい")
                _Data = _Data.Replace("ｅ", "いい")
                _Data = _Data.Replace("ｆ", "えふ")
                _Data = _Data.Replace("ｇ", "じい")
                _Data = _Data.Replace("ｈ", "えいち")
                _Data = _Data.Replace("ｉ", "あい")
                _Data = _Data.Replace("ｊ", "じぇい")
                _Data = _Data.Replace("ｋ", "けい")
                _Data = _Data.Replace("ｌ", "える")
                _Data = _Data.Replace("ｍ", "えむ")
                _Data = _Data.Replace("ｎ", "えぬ")
                _Data = _Data.Replace("ｏ", "おお")
                _Data = _Data.Replace("ｐ", "ぴい")
                _Data = _Data.Replace("ｑ", "きゅう")
                _Data = _Data.Replace("ｒ", "あある")
                _Data = _Data.Replace("ｓ", "えす")
                _Data = _Data.Replace("ｔ", "てい")
                _Data = _Data.Replace("ｕ", "ゆう")
                _Data = _Data.Replace("ｖ", "ぶい")
                _Data = _Data.Replace("ｗ", "だぶりゅう")
                _Data = _Data.Replace("ｘ", "えっくす")
                _Data = _Data.Replace("ｙ", "わい")
                _Data = _Data.Replace("ｚ", "ぜっと")
                _Data = _Data.Replace("＆", "あんど")
                _Data = _Data.Replace("＋", "ぷらす")
                _Data = _Data.Replace("－", "はいふん")
                _Data = _Data.Replace("＊", "あすたりすく")
                _Data = _Data.Replace("／", "すらっしゅ")
                _Data = _Data.Replace("％", "ぱーせんと")
                _Data = _Data.Replace("＝", "いこーる")
                _Data = _Data.Replace("＠", "あっと")
                _Data = _Data.Replace("～", "から")
                _Data = _Data.Replace("（", "")
                _Data = _Data.Replace("）", "")
                _Data = _Data.Replace("｛", "")
                _Data = _Data.Replace("｝", "")
                _Data = _Data.Replace("［", "")
                _Data = _Data.Replace("］", "")
                _Data = _Data.Replace("＜", "")
                _Data = _Data.Replace("＞", "")
                _Data = _Data.Replace("＾", "")
                _Data = _Data.Replace("！", "")
                _Data = _Data.Replace("：", "")
                _Data = _Data.Replace("；", "")
                ' Full-width spaces and commas become ASCII commas, and a doubled comma is
                ' collapsed once.
                _Data = _Data.Replace("　", ",")
                _Data = _Data.Replace("，", ",")
                _Data = _Data.Replace(",,", ",")
                ' The second element of _GK is preferred, then the first; when both are empty,
                ' _Data is passed to the engine as it is.
                _GK = _Get_Kana(_Data)
                If _GK(1) <> "" Then
                    _Data = _GK(1)
                ElseIf _GK(0) <> "" Then
                    _Data = _GK(0)
                End If
            Else
                _GK = _Get_Kana(_Data)
                If _GK(1) <> "" Then
                    _Data = _GK(1)
                ElseIf _GK(0) <> "" Then
                    _Data = _GK(0)
                End If
            End If
            ' The old volume is read before _RqVoiceVol is applied to both channels, then read
            ' back to check that the change took effect.
            _GetVol()
            _OldR = _CurVolR
            _OldL = _CurVolL
            _SetVol(_RqVoiceVol, _RqVoiceVol)
            _GetVol()
            ' If the read-back right or left volume is above _RqVoiceVol, the old volume is put back and
            ' nothing is spoken.
            If _CurVolR > _RqVoiceVol OrElse _CurVolL > _RqVoiceVol Then
                _CurVolR = _OldR
                _CurVolL = _OldL
                _SetVol(_CurVolR, _CurVolL)
                If _Wait = True Then _Resume_Play()
                Exit Sub
            End If
            _Rtn = AquesTalkDa_PlaySync(_Data, 90)
            ' Runs only after the synchronous call returns, so the old volume comes back once
            ' speaking has ended.
            _SetVol(_OldR, _OldL)
            If _Wait = True Then
                _Resume_Play()
            End If
        Catch ex As Exception
            _LogOut(ex)
        Finally
            _Data = ""
            _InTalk = False
            _InVoice = False
            If Monitor.TryEnter(_LockVoice) = True Then
                Monitor.Pulse(_LockVoice)
                Monitor.Exit(_LockVoice)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Blocks the caller for 3 seconds, then starts the alarm on a new thread.
    ''' </summary>
    Public Sub _Play_Alarm()
        Try
            Thread.Sleep(3000)
            Dim _Th As New Thread(AddressOf _Play_Alarm_Sub)
            _Th.Start()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Public Sub _Play_Alarm_Sub()
        Try
            _InAlarm = True
            _WMP_Alarm.settings.setMode("loop", True)
            ' Under the player's default autoStart setting, assigning URL is what starts the
            ' sound; loop mode is set first so it repeats.
            _WMP_Alarm.URL = _MyPath & "\アラーム.wav"
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Stops the looping sound, puts the volume back to _RqAlarmVol1, and clears the alarm flags
    ''' and _IncVolCnt so the next alarm starts from the same state.
    ''' </summary>
    Public Sub _Stop_Alarm()
        Try
            _WMP_Alarm.settings.setMode("loop", False)
            _WMP_Alarm.controls.stop()
            _WMP_Alarm.settings.volume = _RqAlarmVol1
            _InAlarm = False
            _TestAlarm = False
            _TAlarmRun = False
            _TIncVolRun = False
            _IncVolCnt = 0
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Forced notices run _Notice_Work at once and leave _PrvNotice unchanged. Otherwise only a
    ''' time later than _PrvNotice arms the notice, so repeats and older times are ignored.
    ''' </summary>
    Public Sub _Notice_Time(ByVal _Delay As Boolean, ByVal _Force As Boolean, ByVal _NtcTime As DateTime)
        Try
            If _Force = True Then
                _Notice_Work()
            Else
                If _NtcTime > _PrvNotice Then
                    _PrvNotice = _NtcTime
                    If _Delay = True Then
                        ' Waits until second 57 of the current minute; at second 20 that is 37000
                        ' ms.
                        _TNoticeInt = (57 - Now.Second) * 1000
                    Else
                        _TNoticeInt = 100
                    End If
                    _TNoticeRun = True
                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the play list from the code page 932 file into _PlayList and the option form's list
    ''' box, skipping blank lines. A duplicate line makes Add throw, so reading stops there with the
    ''' error logged and the earlier lines kept.
    ''' </summary>
    Public Sub _Read_PlayList()
        Try
            _PlayList.Clear()
            _FormOpt._LB_Sel.Items.Clear()
            If File.Exists(_MyPath & "\LorriVan_PlayList.txt") Then
                Using _Rd As New StreamReader(_MyPath & "\LorriVan_PlayList.txt", Encoding.GetEncoding(932))
                    Do While _Rd.Peek() >= 0
                        Dim _WK As String = Trim(_Rd.ReadLine)
                        If _WK <> "" Then
                            _PlayList.Add(_WK, False)
                            _FormOpt._LB_Sel.Items.Add(_WK)
                        End If
                    Loop
                End Using
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
End Module
