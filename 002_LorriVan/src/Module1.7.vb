' Decides whether a calendar date satisfies a task or interval rule set, shifts packed HHmmss
' times by configured minute counts, files dropped images as numbered shortcuts in a per-day
' folder and shows them in a picture window, and runs a sleep-then-wake sequence across two
' threads. The date checks share _WeekdayList and _HolidayList to separate working days from days
' off. _DropFile and _PreView share _ImgList, _ImgCnt and _SelImgIdx, and each drop rebuilds the
' list. _SleepResume starts _ThrWaitSleep, and the two hand off through _LockSleep2 and then
' _LockSleep1 before the machine suspends, while the thread blocks on a waitable timer to do the
' resume work. Errors in the other routines are passed to _LogOut, which appends them to Err.log.
Option Strict On
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Net.Sockets
Imports System.Threading
Imports System.Text
Imports System.IO
Imports System.Reflection
Imports System.Linq
Imports System.Windows.Forms
Imports System.Drawing
Imports IWshRuntimeLibrary
Imports System.Data.SQLite
Imports System.Management

Imports WMPLib
Imports OzCalendar



Partial Public Module Module1
#Region "  スケジュールのSub"




    ''' <summary>
    ''' Returns True when _WkDt satisfies any enabled rule in the task set. Rules are tried in a
    ''' fixed order (last day, day off, working day, day numbers, weekdays) and the first match
    ''' wins. After an exception is logged the result is False.
    ''' </summary>
    Public Function _DtChkTask(_WkDt As Date, _WkTaskSet As _TaskSet) As Boolean
        Try

            ' A date is a day off when its weekday is not in _WeekdayList or when its yyyyMMdd
            ' form, read as an eight-digit integer, is in _HolidayList.
            Dim _WkNo_Off As Boolean
            If _WeekdayList.Contains(CInt(_WkDt.DayOfWeek)) AndAlso _
               Not _HolidayList.Contains(CInt(_WkDt.ToString("yyyyMMdd"))) Then
                _WkNo_Off = False
            Else
                _WkNo_Off = True
            End If

            ' A disabled set, or one with none of the rule flags on, matches every date, so
            ' callers treat it as unrestricted.
            If Not (_WkTaskSet._Enable AndAlso (_WkTaskSet._EnbLastDay OrElse _WkTaskSet._EnbDoW OrElse _
                                               _WkTaskSet._EnbDays OrElse _WkTaskSet._EnbHoliDay OrElse _
                                               _WkTaskSet._EnbWeekDay OrElse _WkTaskSet._EnbLastDay)) Then
                Return True
            End If

            ' Only the day number is compared with the day of _LastDt(_WkDt).
            If _WkTaskSet._EnbLastDay Then
                Dim lastDt = _LastDt(_WkDt)
                If _WkDt.Day = lastDt.Day Then
                    Return True
                End If
            End If

            If _WkTaskSet._EnbHoliDay AndAlso _WkNo_Off Then Return True

            ' The working-day rule applies only to working days. Without _Enb1stWeekDay, every
            ' working day matches.
            If _WkTaskSet._EnbWeekDay AndAlso Not _WkNo_Off Then
                ' With _Enb1stWeekDay, only the first working day of the week that holds _WkDt
                ' matches. If that is not _WkDt, control falls through to the day-number and
                ' weekday rules.
                If _WkTaskSet._Enb1stWeekDay Then
                    Dim _WkTmp1 As Date
                    Dim _FirstWkDt As Date
                    Dim _FirstFlg As Boolean
                    Dim _Idx As Integer

                    ' The week start is taken from _WkDt and stepped back 7 days if
                    ' it lands after _WkDt. For example, with _StartOfWeek 1 and _WkDt a
                    ' Sunday (0), it gets 1 - 0 = +1 (next Monday), then -7 (the previous Monday).
                    _WkTmp1 = _WkDt.AddDays(_StartOfWeek - CInt(_WkDt.DayOfWeek))
                    If _WkTmp1 > _WkDt Then _WkTmp1 = _WkTmp1.AddDays(-7)
                    _FirstFlg = False
                    ' Scans the seven days from the week start. The first working day found sets
                    ' _FirstFlg, so later working days cannot match. Example: if Monday is in
                    ' _HolidayList, Monday is skipped, Tuesday matches, and Wednesday already sees
                    ' _FirstFlg True.
                    For _Idx = 0 To 7 - 1
                        _FirstWkDt = _WkTmp1.AddDays(_Idx)
                        If _WeekdayList.Contains(CInt(_FirstWkDt.DayOfWeek)) AndAlso _
                           Not _HolidayList.Contains(CInt(_FirstWkDt.ToString("yyyyMMdd"))) Then
                            If Not _FirstFlg AndAlso _FirstWkDt = _WkDt Then Return True
                            _FirstFlg = True
                        End If
                    Next _Idx
                Else
                    Return True
                End If
            End If

            ' _Days holds day-of-month numbers, and any entry equal to _WkDt.Day matches. A null
            ' or empty list skips this rule.
            If _WkTaskSet._EnbDays AndAlso _WkTaskSet._Days IsNot Nothing AndAlso _WkTaskSet._Days.Count > 0 Then
                Dim _Idx As Integer

                For _Idx = 0 To _WkTaskSet._Days.Count - 1
                    If _WkTaskSet._Days(_Idx) = _WkDt.Day Then Return True
                Next _Idx
            End If

            ' _DoW entries are DayOfWeek plus one, so Sunday is 1 and Saturday is 7.
            If _WkTaskSet._EnbDoW AndAlso _WkTaskSet._DoW IsNot Nothing AndAlso _WkTaskSet._DoW.Count > 0 Then
                If _WkTaskSet._DoW_WeekNum IsNot Nothing AndAlso _WkTaskSet._DoW_WeekNum.Count > 0 Then
                    Dim _Idx As Integer
                    Dim _DiffWeek As Integer
                    Dim _WoW As Integer
                    Dim _Idx2 As Integer

                    ' _DiffWeek is the 1-based offset, wrapped into 1 to 7, from the weekday of
                    ' _TopDt(_WkDt) to the weekday of _WkDt. Comparing it with _WkDt.Day treats
                    ' _TopDt's date as day 1. Example: if _TopDt gives a Wednesday (3) and _WkDt
                    ' is a Friday (5), _DiffWeek is 3.
                    _DiffWeek = CInt(_WkDt.DayOfWeek) - CInt(_TopDt(_WkDt).DayOfWeek) + 1
                    _WoW = 0
                    If _DiffWeek < 1 Then _DiffWeek += 7
                    For _Idx = 0 To _WkTaskSet._DoW_WeekNum.Count - 1
                        ' Ordinal n in _DoW_WeekNum adds (n - 1) * 7 days. In the example above, n
                        ' = 2 gives _WoW 7, so only day 10 matches that Friday entry.
                        _WoW = (_WkTaskSet._DoW_WeekNum(_Idx) - 1) * 7
                        For _Idx2 = 0 To _WkTaskSet._DoW.Count - 1
                            If _WkTaskSet._DoW(_Idx2) = CInt(_WkDt.DayOfWeek) + 1 AndAlso _WkDt.Day = (_DiffWeek + _WoW) Then Return True
                        Next _Idx2
                    Next _Idx
                Else
                    Dim _Idx As Integer

                    For _Idx = 0 To _WkTaskSet._DoW.Count - 1
                        If _WkTaskSet._DoW(_Idx) = CInt(_WkDt.DayOfWeek) + 1 Then Return True
                    Next _Idx
                End If
            End If

            ' No enabled rule matched.
            Return False
        Catch _Exp As Exception
            Call _LogOut(_Exp)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Uses the same rule order and day-off test as _DtChkTask, but on an interval set. Here the
    ''' weekday rule has no week-number qualifier, so any listed weekday matches.
    ''' </summary>
    Public Function _DtChkIntv(_WkDt As Date, _WkIntvSet As _IntvSet) As Boolean
        Try
            Dim _WkNo_Off As Boolean
            If _WeekdayList.Contains(CInt(_WkDt.DayOfWeek)) AndAlso _
               Not _HolidayList.Contains(CInt(_WkDt.ToString("yyyyMMdd"))) Then
                _WkNo_Off = False
            Else
                _WkNo_Off = True
            End If

            If Not (_WkIntvSet._Enable AndAlso (_WkIntvSet._EnbLastDay OrElse _WkIntvSet._EnbDoW OrElse _
                                               _WkIntvSet._EnbDays OrElse _WkIntvSet._EnbHoliDay OrElse _
                                               _WkIntvSet._EnbWeekDay OrElse _WkIntvSet._EnbLastDay)) Then
                Return True
            End If

            If _WkIntvSet._EnbLastDay Then
                Dim lastDt = _LastDt(_WkDt)
                If _WkDt.Day = lastDt.Day Then
                    Return True
                End If
            End If

            If _WkIntvSet._EnbHoliDay AndAlso _WkNo_Off Then Return True

            If _WkIntvSet._EnbWeekDay AndAlso Not _WkNo_Off Then
                ' This is the same first-working-day scan as in _DtChkTask.
                If _WkIntvSet._Enb1stWeekDay Then
                    Dim _WkTmp1 As Date
                    Dim _FirstWkDt As Date
                    Dim _FirstFlg As Boolean
                    Dim _Idx As Integer

                    _WkTmp1 = _WkDt.AddDays(_StartOfWeek - CInt(_WkDt.DayOfWeek))
                    If _WkTmp1 > _WkDt Then _WkTmp1 = _WkTmp1.AddDays(-7)
                    _FirstFlg = False
                    For _Idx = 0 To 7 - 1
                        _FirstWkDt = _WkTmp1.AddDays(_Idx)
                        If _WeekdayList.Contains(CInt(_FirstWkDt.DayOfWeek)) AndAlso _
                           Not _HolidayList.Contains(CInt(_FirstWkDt.ToString("yyyyMMdd"))) Then
                            If Not _FirstFlg AndAlso _FirstWkDt = _WkDt Then Return True
                            _FirstFlg = True
                        End If
                    Next _Idx
                Else
                    Return True
                End If
            End If

            If _WkIntvSet._EnbDays AndAlso _WkIntvSet._Days IsNot Nothing AndAlso _WkIntvSet._Days.Count > 0 Then
                Dim _Idx As Integer

                For _Idx = 0 To _WkIntvSet._Days.Count - 1
                    If _WkIntvSet._Days(_Idx) = _WkDt.Day Then Return True
                Next _Idx
            End If

            ' _DoW uses the same 1-based numbering as in _DtChkTask.
            If _WkIntvSet._EnbDoW AndAlso _WkIntvSet._DoW IsNot Nothing AndAlso _WkIntvSet._DoW.Count > 0 Then
                Dim _Idx As Integer

                For _Idx = 0 To _WkIntvSet._DoW.Count - 1
                    If _WkIntvSet._DoW(_Idx) = CInt(_WkDt.DayOfWeek) + 1 Then Return True
                Next _Idx
            End If

            Return False
        Catch _Exp As Exception
            Call _LogOut(_Exp)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Converts the packed time to a Date, adds one minute and repacks it as HHmmss. The leading
    ''' zero is lost in CInt: if 93000 reads as 09:30:00, the result is 93100. Only the time of day
    ''' is formatted, so 23:59 wraps to 0. Returns -1 on failure.
    ''' </summary>
    Public Function _Mod_Time(_IntTime As Int32) As Int32
        Try
            Return CInt(_IntTime2Dt(_IntTime).AddMinutes(1).ToString("HHmmss"))
        Catch _Exp As Exception
            Call _LogOut(_Exp)
        End Try
        Return -1
    End Function

    ''' <summary>
    ''' Moves the start back by _RqConfTime minutes. Example: start 100000 with _RqConfTime 5 gives
    ''' 95500. Returns -1 on failure.
    ''' </summary>
    Public Function _Mod_WarnTime(_StartTime As Int32) As Int32
        Try
            Dim _WkDt = _IntTime2Dt(_StartTime)
            Return CInt(DateAdd(DateInterval.Minute, _RqConfTime * -1, _WkDt).ToString("HHmmss"))
        Catch _Exp As Exception
            Call _LogOut(_Exp)
        End Try
        Return -1
    End Function
    ''' <summary>
    ''' Unlike the other helpers, returns a Date _PlayLimit minutes after the start rather than a
    ''' packed integer. Returns _NullDate on failure.
    ''' </summary>
    Public Function _Mod_LimitTime(_StartTime As Int32) As Date
        Try
            Dim _WkDt = _IntTime2Dt(_StartTime)
            Return DateAdd(DateInterval.Minute, _PlayLimit, _WkDt)
        Catch _Exp As Exception
            Call _LogOut(_Exp)
        End Try
        Return _NullDate
    End Function
    ''' <summary>
    ''' This is the general form of _Mod_WarnTime with the offset given by the caller. A negative
    ''' _OffsetTime moves the time later.
    ''' </summary>
    Public Function _Mod_OverTime(_StartTime As Int32, _OffsetTime As Int32) As Int32
        Try
            Dim _WkDt = _IntTime2Dt(_StartTime)
            Return CInt(DateAdd(DateInterval.Minute, _OffsetTime * -1, _WkDt).ToString("HHmmss"))
        Catch _Exp As Exception
            Call _LogOut(_Exp)
        End Try
        Return -1
    End Function

#Region "  スケジュールの構造体の型 _ScdStrct"
    Partial Public Structure _ScdStrct : Implements IComparable
        Public _ID As Int32
        Public _DtTm1 As Date
        Public _DtTm2 As Date
        Public _ItemNo As Int32
        ''' <summary>
        ''' Each action kind is paired with a string argument: _BeginAct with _BeginActData, and
        ''' _EndAct with _EndActData.
        ''' </summary>
        Public _BeginAct As _BeginAction
        Public _BeginActData As String
        Public _BeginNotice As Int32
        Public _EndAct As _EndAction
        Public _EndActData As String
        Public _Comment As String
    End Structure
#End Region


#End Region
#Region "  画像関連のSub"
    ''' <summary>
    ''' Records a dropped file for _SelDate by saving a shortcut to it in the Photos\yyMMdd folder
    ''' under _ScdDir; the file itself is not copied. Missing files and extensions found in neither
    ''' _ExtList nor _SPIExtList are ignored.
    ''' </summary>
    Public Sub _DropFile(_ImgFile As String)
        Try
            If IO.File.Exists(_ImgFile) = False Then Exit Sub
            Dim _ImgDir As String
            Dim _OrgExt As String
            Dim _Shortcut As IWshRuntimeLibrary.IWshShortcut

            _ImgDir = _ScdDir & "\Photos\" & _SelDate.ToString("yyMMdd")
            If Directory.Exists(_ImgDir) = False Then Call Directory.CreateDirectory(_ImgDir)
            _OrgExt = Path.GetExtension(_ImgFile).ToLower
            ' A dropped shortcut is resolved through the shell first. The new shortcut then points
            ' at the real file, and the extension check uses the target's extension.
            If _OrgExt = ".lnk" Then
                _Shortcut = DirectCast(_Shell.CreateShortcut(_ImgFile), IWshRuntimeLibrary.IWshShortcut)
                If IO.File.Exists(_Shortcut.TargetPath) = False Then Exit Sub
                _ImgFile = _Shortcut.TargetPath
                _OrgExt = Path.GetExtension(_ImgFile).ToLower
            End If
            If _ExtList.Contains(_OrgExt) = False AndAlso _SPIExtList.Contains(_OrgExt) = False Then Exit Sub
            Dim _Idx As Integer
            Dim _NewFile As String
            Dim _File() As String
            ' Takes the first free name from 9999_001 to 9999_100. A number counts as used if any
            ' file with that base name exists, whatever its extension. When all 100 are used,
            ' nothing is saved but the preview is still rebuilt.
            For _Idx = 1 To 100
                _NewFile = _ImgDir & "\9999_" & _Idx.ToString("000")
                _File = Directory.GetFiles(_ImgDir, "9999_" & _Idx.ToString("000") & ".*")
                If _File.Length = 0 Then
                    _Shortcut = DirectCast(_Shell.CreateShortcut(_NewFile & ".lnk"), IWshRuntimeLibrary.IWshShortcut)
                    _Shortcut.TargetPath = _ImgFile
                    _Shortcut.Save()
                    Exit For
                End If
            Next _Idx
            ' Rebuilds the list so the new image can show. _PreView still hides the window if
            ' _SelImgIdx is negative.
            Call _PreView(True)
        Catch _Exp As Exception
            Call _LogOut(_Exp)
        End Try
    End Sub
    ''' <summary>
    ''' Shows entry _SelImgIdx of _ImgList in _FormPic. With _MakeList True it first rescans the day
    ''' folder and resets the index to 0. A negative index, a missing folder or an empty list hides
    ''' the window instead.
    ''' </summary>
    Public Sub _PreView(_MakeList As Boolean)
        Try
            If _SelImgIdx < 0 Then
                _FormPic.Hide()
                Exit Sub
            End If
            If _MakeList Then
                Dim _ImgDir As String
                Dim _ImgFile() As String
                Dim _Idx As Integer
                Dim _Shortcut As IWshRuntimeLibrary.IWshShortcut
                Dim _TrgFile As String
                Dim _TrgExt As String

                _ImgList.Clear()
                ' _ImgCnt is -1 while the list is being rebuilt and is set to the real count
                ' afterwards.
                _ImgCnt = -1
                _ImgDir = _ScdDir & "\Photos\" & _SelDate.ToString("yyMMdd")
                If Directory.Exists(_ImgDir) = False Then
                    _FormPic.Hide()
                    Exit Sub
                End If
                _ImgFile = Directory.GetFiles(_ImgDir, "*.*")
                For _Idx = 0 To _ImgFile.Length - 1
                    _TrgFile = _ImgFile(_Idx)
                    ' A shortcut is kept only if its target exists and has an image extension. The
                    ' list stores the shortcut path, not the target, so _SelImg may end in .lnk.
                    If Path.GetExtension(_TrgFile).ToLower = ".lnk" Then
                        _Shortcut = DirectCast(_Shell.CreateShortcut(_TrgFile), IWshRuntimeLibrary.IWshShortcut)
                        If IO.File.Exists(_Shortcut.TargetPath) = False Then Continue For
                        _TrgFile = _Shortcut.TargetPath
                        _TrgExt = Path.GetExtension(_TrgFile).ToLower
                        If _ExtList.Contains(_TrgExt) OrElse _SPIExtList.Contains(_TrgExt) Then _ImgList.Add(_ImgFile(_Idx))
                    Else
                        If _ExtList.Contains(Path.GetExtension(_TrgFile).ToLower) OrElse _SPIExtList.Contains(Path.GetExtension(_TrgFile).ToLower) Then _ImgList.Add(_ImgFile(_Idx))
                    End If
                Next _Idx
                _ImgCnt = _ImgList.Count
                _SelImgIdx = 0
                If _ImgCnt < 1 Then
                    _FormPic.Hide()
                    Exit Sub
                End If
            End If
            ' Shows the Next and Prev buttons by position: neither for a single image, only Next
            ' on the first, only Prev on the last, and both in between.
            If _ImgCnt = 1 Then
                _FormPic._B_Nxt.Visible = False
                _FormPic._B_Prv.Visible = False
            ElseIf _SelImgIdx = 0 Then
                _FormPic._B_Nxt.Visible = True
                _FormPic._B_Prv.Visible = False
            ElseIf _SelImgIdx = _ImgCnt - 1 Then
                _FormPic._B_Nxt.Visible = False
                _FormPic._B_Prv.Visible = True
            Else
                _FormPic._B_Nxt.Visible = True
                _FormPic._B_Prv.Visible = True
            End If
            _SelImg = _ImgList(_SelImgIdx)
            Dim _ImgFExt As String
            Dim _WkShortcut As IWshRuntimeLibrary.IWshShortcut
            _ImgFExt = Path.GetExtension(_SelImg.ToLower)
            ' For a shortcut the title uses the target's file name, while _PB gets the shortcut
            ' path itself and its comment text comes from the .lnk name.
            If _ImgFExt = ".lnk" Then
                _WkShortcut = DirectCast(_Shell.CreateShortcut(_SelImg), IWshRuntimeLibrary.IWshShortcut)
                _FormPic.Text = "LorriVan <" & _SelDate.ToString("MM月dd日") & "> " & Path.GetFileNameWithoutExtension(_WkShortcut.TargetPath)
            Else
                _FormPic.Text = "LorriVan <" & _SelDate.ToString("MM月dd日") & "> " & Path.GetFileNameWithoutExtension(_SelImg)
            End If
            _FormPic._PB.OzImageFile = _SelImg
            _FormPic._PB.OzCommentText = Path.GetFileNameWithoutExtension(_SelImg)
            ' Centres the window on _PVPoint.
            _FormPic.Location = New Point(_PVPoint.X - CInt(_FormPic.Width / 2), _PVPoint.Y - CInt(_FormPic.Height / 2))
            _FormPic.Show()
        Catch _Exp As Exception
            Call _LogOut(_Exp)
        End Try
    End Sub
#End Region
#Region "  スリープのSub"
    ''' <summary>
    ''' Starts _ThrWaitSleep, then waits 3 seconds (8 when start voice is on) so the thread can arm
    ''' its timer and speak. It then pulses _LockSleep2 to release the thread, and waits on
    ''' _LockSleep1 for the thread's ready signal before suspending or hibernating. If that signal
    ''' never comes, _SleepFail stays True and, with _RqFailDown, _ShutDown_Reboot(1) runs.
    ''' </summary>
    Public Sub _SleepResume()
        Try
            Try
                Dim _Thr1 As Thread

                _SleepRdy = False
                _SleepFail = True
                _ForceResume = False
                _Thr1 = New Thread(AddressOf _ThrWaitSleep)
                _Thr1.Start()
                If (_RqVoice OrElse _RqMsg_Voice) AndAlso _RqStartVoice Then
                    Thread.Sleep(5000)
                End If
                Thread.Sleep(3000)
                If Monitor.TryEnter(_LockSleep2) Then
                    Monitor.Pulse(_LockSleep2)
                    Monitor.Exit(_LockSleep2)
                End If
                If Monitor.TryEnter(_LockSleep1) Then
                    _InSleepWaiting = True
                    ' Wait releases _LockSleep1 so the thread can enter it, set _SleepRdy and
                    ' pulse. Wait returns True only if the lock is reacquired within 5 seconds,
                    ' and _SleepRdy confirms the thread reached readiness.
                    If Monitor.Wait(_LockSleep1, 5000) AndAlso _SleepRdy Then
                        Monitor.Pulse(_LockSleep1)
                        Monitor.Exit(_LockSleep1)
                        _SleepFail = False
                        If _RqHiber Then
                            Application.SetSuspendState(PowerState.Hibernate, False, False)
                        Else
                            Application.SetSuspendState(PowerState.Suspend, False, False)
                        End If
                    Else
                        Monitor.Pulse(_LockSleep1)
                        Monitor.Exit(_LockSleep1)
                    End If
                End If
                If _RqFailDown AndAlso _SleepFail Then
                    Call _ShutDown_Reboot(1)
                End If
            Catch _Exp As Exception
                Call _LogOut(_Exp)
            End Try
        Finally
            ' The flags are reset on every path, so the next call starts with none left over.
            _ForceResume = False
            _SleepRdy = False
            _SleepFail = False
            _InSleepWaiting = False
        End Try
    End Sub
    ''' <summary>
    ''' Arms a waitable timer for _ResumeTime with the resume flag set, then completes the two-lock
    ''' handshake with _SleepResume. It then blocks until the timer signals. On a real wake it keeps
    ''' the system awake, resets the day text and _SelDate, and optionally speaks the start voice
    ''' and reloads the schedule.
    ''' </summary>
    Public Sub _ThrWaitSleep()
        Try
            _SleepRdy = False
            _SleepFail = True

            ' Only one day is added, so a _ResumeTime more than a day in the past stays in the
            ' past.
            If _ResumeTime < Now Then
                _ResumeTime = _ResumeTime.AddDays(1)
            End If
            _HTimer = CreateWaitableTimer(New IntPtr, False, Nothing)
            If _HTimer = IntPtr.Zero Then Exit Sub
            ' ToFileTimeUtc gives an absolute UTC time in 100-nanosecond units, which
            ' SetWaitableTimer reads as absolute because it is positive. The final True is the
            ' Win32 resume flag, which wakes the system when the timer fires.
            Dim _SetTimeStamp = _ResumeTime.ToFileTimeUtc
            If SetWaitableTimer(_HTimer, _SetTimeStamp, 0, IntPtr.Zero, IntPtr.Zero, True) = False Then Exit Sub
            Dim _WkOK As Boolean

            ' Queues the farewell speech, waits 5 seconds, then pulses _LockVoice to wake whatever
            ' is waiting on it.
            If (_RqVoice OrElse _RqMsg_Voice) AndAlso _RqStartVoice Then
                _TalkScdList.Clear()
                _TalkScdList.Add("%Force%おやすみなさい。またね")
                Call _Talk_Scd()
                Thread.Sleep(5000)
                If Monitor.TryEnter(_LockVoice, 5000) Then
                    Monitor.Pulse(_LockVoice)
                    Monitor.Exit(_LockVoice)
                End If
            End If


            ' Waits up to 5 seconds to enter _LockSleep2 and 5 more for _SleepResume's pulse. If
            ' either times out, the thread exits and the Finally cancels the timer.
            If Monitor.TryEnter(_LockSleep2, 5000) Then
                _WkOK = False
                If Monitor.Wait(_LockSleep2, 5000) Then '再度5秒
                    _WkOK = True
                End If
                Monitor.Pulse(_LockSleep2)
                Monitor.Exit(_LockSleep2)
                If _WkOK = False Then Exit Sub
            Else
                Exit Sub
            End If

            Thread.Sleep(1000)
            ' Sets _SleepRdy and pulses _LockSleep1 while _SleepResume waits on it, which lets
            ' that side proceed to suspend.
            If Monitor.TryEnter(_LockSleep1, 5000) Then
                _SleepRdy = True
                _SleepFail = False
                Dim _Ret1 As Boolean
                _Ret1 = True
                Monitor.Pulse(_LockSleep1)
                Monitor.Exit(_LockSleep1)
            Else
                Exit Sub
            End If
            ' Blocks with no timeout. After the wait, _ForceResume marks a cancelled wake-up. A
            ' signal before _ResumeTime without that flag does nothing further.
            WaitForSingleObject(_HTimer, -1)
            If _ForceResume Then
                Call _Info("", "%dタイマーは解除されました", "")
                Exit Sub
            ElseIf Now >= _ResumeTime Then
                ' ES_SYSTEM_REQUIRED with ES_CONTINUOUS keeps the machine from idling back to
                ' sleep during resume work. The later call with ES_CONTINUOUS alone clears that
                ' requirement.
                SetThreadExecutionState(EXECUTION_STATE.ES_SYSTEM_REQUIRED Or EXECUTION_STATE.ES_CONTINUOUS)
                _SplDTxtD = ""
                _SplDTxtV = ""
                _SelDate = Today
                If (_RqVoice OrElse _RqMsg_Voice) AndAlso _RqStartVoice Then
                    Thread.Sleep(3000)
                    _TalkScdList.Clear()
                    _TalkScdList.Add(_StartVoice)
                    Call _Talk_Scd()
                    System.Windows.Forms.Application.DoEvents()

                    ' Waits with no timeout on _LockVoice until the speech side pulses it.
                    If Monitor.TryEnter(_LockVoice) Then
                        Monitor.Wait(_LockVoice)
                        Monitor.Pulse(_LockVoice)
                        Monitor.Exit(_LockVoice)
                    End If

                End If
                If _RqReloadScd Then
                    Thread.Sleep(3000)
                    System.Windows.Forms.Application.DoEvents()
                    Call _DB._Read_Scd(_SelDate)
                End If
                SetThreadExecutionState(EXECUTION_STATE.ES_CONTINUOUS)
            End If
        Catch _Exp As Exception
            Call _LogOut(_Exp)
        Finally
            ' The timer is always cancelled and closed, and both locks are pulsed, so a waiting
            ' _SleepResume is not left until its timeout.
            If _HTimer <> IntPtr.Zero Then
                CancelWaitableTimer(_HTimer)
                Call CloseHandle(_HTimer)
                _HTimer = IntPtr.Zero
            End If
            If Monitor.TryEnter(_LockSleep1) Then
                Monitor.Pulse(_LockSleep1)
                Monitor.Exit(_LockSleep1)
            End If
            If Monitor.TryEnter(_LockSleep2) Then
                Monitor.Pulse(_LockSleep2)
                Monitor.Exit(_LockSleep2)
            End If
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Appends a timestamp and the full exception text to Err.log in _MyPath, using code page 932.
    ''' It has no Try, so a write failure raises inside the caller's Catch block and leaves that
    ''' method.
    ''' </summary>
    Public Sub _LogOut(_OutEx As Exception)
        Using _Writer As New IO.StreamWriter(_MyPath + "\Err.log", True, System.Text.Encoding.GetEncoding(932))
            _Writer.WriteLine(Now.ToString())
            _Writer.WriteLine(_OutEx.ToString)
        End Using
        Debug.WriteLine(_OutEx.ToString)
    End Sub
    ''' <summary>
    ''' Passing "CLR" overwrites DebugLog.txt with a header line. Any other text is appended with a
    ''' timestamp. Any error here is ignored.
    ''' </summary>
    Public Sub __DebugLog(_Log As String)
        Try
            Debug.WriteLine(Now.ToString("HH:mm:ss") + " " + _Log)
            If _Log = "CLR" Then
                Using _Writer As New IO.StreamWriter(_MyPath + "\DebugLog.txt", False, System.Text.Encoding.GetEncoding(932))
                    _Writer.WriteLine("Start Log")
                End Using
            Else
                Using _Writer As New IO.StreamWriter(_MyPath + "\DebugLog.txt", True, System.Text.Encoding.GetEncoding(932))
                    _Writer.WriteLine(Now.ToString() + " " + _Log)
                End Using
            End If
        Catch _Exp As Exception
        End Try
    End Sub
    Public Sub _DebugLogSub(_Log As String)
    End Sub

End Module
