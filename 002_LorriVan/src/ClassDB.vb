' Reads and writes a SQLite schedule database for the calendar, schedule, memo and option forms,
' opening a fresh connection from _DBStr in each method. _DBVer picks the schema: above 5 means
' tables with Japanese names, full start and end date-times and an ID per schedule, 5 and below
' means ScheData, ScheData2 and SpecialAction keyed by a date plus HHMM integers, and 0 makes most
' methods return at once. Reads fill shared lists and dictionaries (_ItemDict, _ScdSetList,
' _TalkScdList, _Memo, the holiday, special-day, task and default-memo lists) and the controls on
' those forms. Schedule and memo writes finish by clearing the special-day texts, rebuilding
' today's lists through _Read_Scd and calling _Wrt_Dirty, which stamps the time into row 99 of
' 動作マスター for _Chk_Dirty to compare. Holiday, special-day, task and default-memo tables exist from
' version 7 on, and their writers delete rows before writing the new ones. Most failures are
' caught and handed to _LogOut rather than thrown to the caller.
Imports System.Data.SQLite
Partial Public Class ClassDB

    Private _OrgIdx As Integer
    ''' <summary>
    ''' Reset to -1 by both _Del_Scd overloads once a schedule row has been removed.
    ''' </summary>
    Private _SelIdx As Integer

#Region "メイン予定データの操作"

    '------------------------------------------------------------------------------------------------
    ' 指定日の予定を読込み、予定一覧・今日の動作リスト・読み上げ文を作る
    '------------------------------------------------------------------------------------------------
    Public Sub _Read_Scd(ByVal _Dt As Date)
        ' Reads the day's schedules from the schema that _DBVer selects and fills the list view
        ' for any date. Only when _Dt is the current day does it also rebuild _ScdSetList, the
        ' timed actions, and _TalkScdList, the spoken lines. Each schedule and memo write method
        ' calls it after a change, so these lists follow the database after an edit.
        Try
            ' With no database, the list view and both action lists keep their previous contents.
            If _DBVer = 0 Then Exit Sub
            Dim _List As List(Of _ScdStrct)
            ' The new reader returns every row that overlaps the day, so a schedule crossing
            ' midnight appears on both days. The old reader matches only the stored date.
            If _DBVer > 5 Then
                _List = _Read_Scd_New(_Dt)
            Else
                _List = _Read_Scd_Old(_Dt)
            End If
            ' Sorting uses the default comparison of _ScdStrct. List.Sort throws
            ' InvalidOperationException when the type has no default comparer, and the Catch at
            ' the end would then log it.
            _List.Sort()

            '---- 予定一覧
            _FormScd._LV_Scd.Items.Clear()
            For Each _Scd As _ScdStrct In _List
                ' An item number missing from _ItemDict shows an empty name instead of throwing.
                ' This happens, for example, for items whose name was empty when _Read_Item loaded
                ' the master.
                Dim _Item As String = If(_ItemDict.ContainsKey(_Scd._ItemNo), _ItemDict(_Scd._ItemNo), "")
                ' The columns are, in order: start, end, item name, comment, begin action, begin
                ' data, notice minutes, end action, end data and ID. Rows from the old schema
                ' carry ID -1, because _Read_Scd_Old has no ID column to read.
                _FormScd._LV_Scd.Items.Add(New ListViewItem(New String() {
                    _Scd._DtTm1.ToString("MM/dd HH:mm"), _Scd._DtTm2.ToString("MM/dd HH:mm"), _Item, _Scd._Comment,
                    _Scd._BeginAct.ToString, _Scd._BeginActData, _Scd._BeginNotice.ToString,
                    _Scd._EndAct.ToString, _Scd._EndActData, _Scd._ID.ToString}))
            Next

            '---- 今日の動作と読み上げ文 (他の日を読んだ時は一覧だけ)
            If _Dt.Date <> If(_RqOffset, Now.AddMinutes(_RqOffsetTime), Now).Date Then Exit Sub
            ' Reached only when _Dt falls on today. Today comes from the clock shifted by
            ' _RqOffsetTime minutes when _RqOffset is on, so with an offset of 30 at 23:45 the
            ' shifted day is already the next one. Viewing another date refreshes only the list
            ' view and leaves the running action lists alone.
            _ScdSetList.Clear()
            _TalkScdList.Clear()
            ' _SplDTxtV holds the spoken names of holidays and special days, which
            ' _Read_HoliD_ByDB and _Read_SpecialD_ByDB append, and it goes first in the talk list.
            ' Each write method clears it before calling here, so after an edit the talk list
            ' starts with the first schedule.
            If _SplDTxtV <> "" Then _TalkScdList.Add(_SplDTxtV)
            For Each _Scd As _ScdStrct In _List
                Dim _Item As String = If(_ItemDict.ContainsKey(_Scd._ItemNo), _ItemDict(_Scd._ItemNo), "")
                ' Item "会議" with comment "A室" gives "会議 A室", and an empty comment leaves the item
                ' name alone. An unknown item with a comment gives " A室", with a leading space.
                Dim _Txt As String = _Item & If(_Scd._Comment <> "", " " & _Scd._Comment, "")
                ' Elsewhere in this class, _Dt2IntTime(...) \ 100 is stored as the HHMM Time1, so
                ' the value carries two digits below the minutes; \ 100 * 100 zeroes them. A value
                ' of 93045 becomes 93000, which puts each action on a whole minute for the done
                ' test below.
                Dim _ST As Integer = (_Dt2IntTime(_Scd._DtTm1) \ 100) * 100
                ' Start entries are made only for schedules that begin on _Dt. A schedule that
                ' began yesterday and ends today adds only its end entry below, and one that spans
                ' the whole day without starting or ending on it adds nothing.
                If _Scd._DtTm1.Date = _Dt.Date Then
                    ' The spoken form is the start time as "H時m分", followed by element 1 of
                    ' _Get_Kana's result. The calendar readers use element 0 as the text shown in
                    ' cells.
                    _TalkScdList.Add(_Scd._DtTm1.ToString("H時m分") & "、" & _Get_Kana(_Txt)(1))
                    ' Here _ST, _STOrg and _NoticeTime all hold the start minute. The display text
                    ' prefers the begin action data and falls back to the item plus comment, while
                    ' the talk text is always the item plus comment.
                    _ScdSetList.Add(New _ScdSet With {._ST = _ST, ._STOrg = _ST, ._NoticeTime = _ST, ._Item = _Scd._ItemNo,
                                    ._Act = _Scd._BeginAct, ._ActDataDisp = If(_Scd._BeginActData <> "", _Scd._BeginActData, _Txt), ._ActDataTalk = _Txt})
                    ' 予告: 開始の予告時間分前から天気の行にカウントダウン
                    If _Scd._BeginNotice > 0 Then
                        ' The notice entry fires at the time _Mod_OverTime derives from _ST and
                        ' the notice minutes, while _STOrg and _NoticeTime keep the real start. It
                        ' carries the fixed action code 6 instead of the row's begin action, and
                        ' it exists only when _BeginNotice is above zero.
                        _ScdSetList.Add(New _ScdSet With {._ST = _Mod_OverTime(_ST, _Scd._BeginNotice), ._STOrg = _ST, ._NoticeTime = _ST,
                                        ._Item = _Scd._ItemNo, ._Act = 6, ._ActDataDisp = _Txt, ._ActDataTalk = _Txt})
                    End If
                End If
                ' An end entry needs the end to fall on _Dt and an end action other than 何もしない.
                ' Its _NoticeTime is left at the structure's default.
                If _Scd._DtTm2.Date = _Dt.Date AndAlso _Scd._EndAct <> _EndAction.何もしない Then
                    Dim _ET As Integer = (_Dt2IntTime(_Scd._DtTm2) \ 100) * 100
                    _ScdSetList.Add(New _ScdSet With {._ST = _ET, ._STOrg = _ET, ._Item = _Scd._ItemNo,
                                    ._Act = _Scd._EndAct, ._ActDataDisp = If(_Scd._EndActData <> "", _Scd._EndActData, _Txt), ._ActDataTalk = _Txt})
                End If
            Next
            ' 過ぎた動作は済みにする
            Dim _Cur As Integer = (_Dt2IntTime(If(_RqOffset, Now.AddMinutes(_RqOffsetTime), Now)) \ 100) * 100
            ' _Cur is the current time, shifted as above and rounded to the minute like _ST. An
            ' entry counts as done only when it is strictly earlier: at 10:15:40 the value is
            ' 101500, so an entry at 101500 stays pending and one at 101400 is done. Each element
            ' is copied out and stored back, so the change sticks even if _ScdSet is a structure
            ' whose list indexer returns a copy.
            For _I As Integer = 0 To _ScdSetList.Count - 1
                Dim _Set As _ScdSet = _ScdSetList(_I)
                _Set._Done = _Set._ST < _Cur
                _ScdSetList(_I) = _Set
            Next
            ' Sent only for today. The text is empty when there are no schedules, otherwise it
            ' reads like "3/15 予定 4件". The count includes every row returned, even rows that only
            ' end today.
            _FormMain._MeTT(If(_List.Count = 0, "", _Dt.ToString("M/d") & " 予定 " & _List.Count.ToString & "件"))
        Catch ex As Exception
            ' A failure partway leaves in place whatever was already done, such as a cleared list
            ' view or half-built action lists.
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the rows that overlap the calendar day of _Dt: the start is before the next midnight
    ''' and the end is at or after this midnight. For _Dt 3/15 14:00 the bounds are 3/15 00:00 and
    ''' 3/16 00:00. A row from 3/14 22:00 to 3/15 01:00 is included, as is a row ending exactly at
    ''' 3/15 00:00, but a row starting at 3/16 00:00 is not.
    ''' </summary>
    Private Function _Read_Scd_New(ByVal _Dt As Date) As List(Of _ScdStrct)
        Dim _List As New List(Of _ScdStrct)
        Using _SQLCnct As New SQLiteConnection(_DBStr)
            Using _SQLComnd As New SQLiteCommand()
                _SQLCnct.Open()
                _SQLComnd.Connection = _SQLCnct
                _SQLComnd.CommandText = "Select * From 予定データ Where 開始日時 < @_dt2 And 終了日時 >= @_dt1 Order By 開始日時"
                _SQLComnd.Parameters.Add("@_dt1", DbType.DateTime).Value = _Dt.Date
                _SQLComnd.Parameters.Add("@_dt2", DbType.DateTime).Value = _Dt.Date.AddDays(1)
                Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader
                    Do While _RdSQL.Read
                        With _RdSQL
                            Dim _Scd As New _ScdStrct("")
                            ' Column integers are cast straight into _BeginAction and _EndAction.
                            ' A number with no named member still converts, and its ToString in
                            ' the list view then shows the number instead of a name.
                            _Scd._Set(_ChgInt(.Item("ID")), CDate(.Item("開始日時")), CDate(.Item("終了日時")), _ChgInt(.Item("アイテムNo")),
                                      CType(_ChgInt(.Item("開始時動作")), _BeginAction), _ChgStr(.Item("開始時動作データ")), _ChgInt(.Item("予告時間")),
                                      CType(_ChgInt(.Item("終了時動作")), _EndAction), _ChgStr(.Item("終了時動作データ")), _ChgStr(.Item("コメント")))
                            _List.Add(_Scd)
                        End With
                    Loop
                End Using
            End Using
        End Using
        Return _List
    End Function

    ''' <summary>
    ''' Builds the same _ScdStrct list from the old schema in two passes. The first takes the
    ''' ScheData rows for the exact date; the second merges each SpecialAction row for that date
    ''' into the schedule that starts at the same time. Old rows have no ID, so -1 is used, and the
    ''' notice minutes and action data stay empty unless the second pass fills them.
    ''' </summary>
    Private Function _Read_Scd_Old(ByVal _Dt As Date) As List(Of _ScdStrct)
        Dim _List As New List(Of _ScdStrct)
        Using _SQLCnct As New SQLiteConnection(_DBStr)
            Using _SQLComnd As New SQLiteCommand()
                _SQLCnct.Open()
                _SQLComnd.Connection = _SQLCnct
                ' The @_ymd parameter added here stays on the command and also serves the
                ' SpecialAction query, which is why that query adds none of its own.
                _SQLComnd.CommandText = "Select * From ScheData Where YMD = @_ymd Order By Time1"
                _SQLComnd.Parameters.Add("@_ymd", DbType.DateTime).Value = _Dt.Date
                Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader
                    Do While _RdSQL.Read
                        With _RdSQL
                            Dim _Scd As New _ScdStrct("")
                            ' Times are HHMM integers split into hours and minutes. 930 gives _Dt
                            ' plus 9 h 30 min, and 2400 gives _Dt plus 24 h, the next midnight,
                            ' which matches the 2400 the writers store for an end at 00:00.
                            Dim _T1 As Integer = _ChgInt(.Item("Time1")), _T2 As Integer = _ChgInt(.Item("Time2"))
                            _Scd._Set(-1, _Dt.Date.AddHours(_T1 \ 100).AddMinutes(_T1 Mod 100), _Dt.Date.AddHours(_T2 \ 100).AddMinutes(_T2 Mod 100),
                                      _ChgInt(.Item("ItemCd")), CType(_ChgInt(.Item("BeginScd")), _BeginAction), "", 0,
                                      CType(_ChgInt(.Item("EndScd")), _EndAction), "", _ChgStr(.Item("Remark")))
                            _List.Add(_Scd)
                        End With
                    Loop
                End Using
                '---- 動作データ (1: 開始 数字なら予告時間, 2: 終了)
                _SQLComnd.CommandText = "Select * From SpecialAction Where YMD = @_ymd"
                ' Runs on the same command and connection, after the first reader's Using block
                ' has closed that reader.
                Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader
                    Do While _RdSQL.Read
                        With _RdSQL
                            Dim _T1 As Integer = _ChgInt(.Item("Time1"))
                            ' A SpecialAction row is matched by its start time alone. FindIndex
                            ' returns the first schedule with that start, so when two schedules
                            ' share a start only the first receives the data. A row with no
                            ' matching start is skipped.
                            Dim _Idx As Integer = _List.FindIndex(Function(s) s._DtTm1 = _Dt.Date.AddHours(_T1 \ 100).AddMinutes(_T1 Mod 100))
                            If _Idx < 0 Then Continue Do
                            Dim _Scd As _ScdStrct = _List(_Idx)
                            Dim _Data As String = _ChgStr(.Item("ActData"))
                            ' Begin_End 1 means begin data: numeric text such as "15" becomes 15
                            ' notice minutes, and any other text becomes begin action data. Any
                            ' other Begin_End value fills the end action data, which matches how
                            ' _Add_Scd and _Upd_Scd encode the row.
                            If _ChgInt(.Item("Begin_End")) = 1 Then
                                If IsNumeric(_Data) Then _Scd._BeginNotice = CInt(_Data) Else _Scd._BeginActData = _Data
                            Else
                                _Scd._EndActData = _Data
                            End If
                            ' Storing the copy back keeps the change in the list when _ScdStrct is
                            ' a structure.
                            _List(_Idx) = _Scd
                        End With
                    Loop
                End Using
            End Using
        End Using
        Return _List
    End Function
    '------------------------------------------------------------------------------------------------
    ' アイテムマスターからアイテムマスターを_ItemDictにロードする
    '   ComboBoxも合わせて構成する
    '------------------------------------------------------------------------------------------------
    Public Sub _Read_Item()
        ' Reloads the item master into _ItemDict (number to name) and into the item combo box,
        ' skipping rows with an empty name. Both are filled in ascending item number, but a combo
        ' position is not an item number: with items 1, 2 and 5 named, combo index 2 holds item 5.
        Try
            If _DBVer = 0 Then Exit Sub

            ' The dictionary and the combo box are cleared together so they stay in step. A
            ' failure midway leaves both partly filled.
            _ItemDict.Clear()
            _FormScd._CbBx_Item.Items.Clear()

            '---- データ読み込み開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    ' Version above 5 reads アイテムマスター and earlier versions read ItemMaster; both
                    ' branches filter and fill in the same way.
                    If _DBVer > 5 Then
                        _SQLComnd.CommandText = "Select * From アイテムマスター Order By アイテムNo"
                        Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader
                            Do While _RdSQL.Read
                                With _RdSQL
                                    If _ChgStr(.Item("アイテム名")) <> "" Then
                                        ' Dictionary.Add throws on a repeated number. The Catch
                                        ' below logs it, and the items after it stay unloaded.
                                        _ItemDict.Add(_ChgInt(.Item("アイテムNo")), _ChgStr(.Item("アイテム名")))
                                        _FormScd._CbBx_Item.Items.Add(_ChgStr(.Item("アイテム名")))
                                    End If
                                End With
                            Loop
                        End Using
                    Else
                        _SQLComnd.CommandText = "Select * From ItemMaster Order By ItemCd"
                        Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader
                            Do While _RdSQL.Read
                                With _RdSQL
                                    If _ChgStr(.Item("ItemName")) <> "" Then
                                        _ItemDict.Add(_ChgInt(.Item("ItemCd")), _ChgStr(.Item("ItemName")))
                                        _FormScd._CbBx_Item.Items.Add(_ChgStr(.Item("ItemName")))
                                    End If
                                End With
                            Loop
                        End Using
                    End If
                    _SQLCnct.Dispose()
                End Using
                '---- データ読み込み終了
            End Using
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' カレンダーの背景色・文字色の設定、予定データの読み込み
    '------------------------------------------------------------------------------------------------
    Public Sub _Read_Month()
        ' Paints the calendar for the month of _SelDate in this order: fonts and colors, today's
        ' highlight, one photo per day, holidays, special days, and then the schedule and memo
        ' marks through _Read_Month_New or _Read_Month_Old. This method chooses which dates get
        ' which appearance, and the calendar control's own methods apply it.
        Try
            Dim _StartYMD, _EndYMD, _WK_Dt2 As Date, _WkInt, _Week As Integer
            Dim _Path As String, _Files() As String, _Ext As String

            If _DBVer = 0 Then Exit Sub
            ' Nothing is painted unless the schedule feature is on and _ScdDir names an existing
            ' folder. This also skips the schedule and memo marks, which otherwise do not depend
            ' on that folder.
            If _RqScd = False OrElse _ScdDir = "" OrElse Not System.IO.Directory.Exists(_ScdDir) Then Exit Sub

            ' Layout is suspended here and resumed at the end inside the same Try, so the resume
            ' calls run only when nothing in between throws.
            _FormCal.SuspendLayout()
            _FormCal._Cal.SuspendLayout()

            _FormCal._Cal.ValidDateBackColor = Color.LightGray
            _FormCal._Cal.DateFont = New Font("MS UI Gothic", 10.0!, FontStyle.Bold)
            _FormCal._Cal.TextFont = New Font("MS UI Gothic", 9.0!, FontStyle.Bold)
            ' The start month is the yyyyMM number of _SelDate, for example yyyy03 for any day in
            ' March. MinDate and MaxDate are read only after it is set.
            _WkInt = CInt(_SelDate.ToString("yyyyMM"))
            _FormCal._Cal.StartYM = _WkInt

            _StartYMD = _FormCal._Cal.MinDate        '---- MinDate　：　開始年月日
            _EndYMD = _FormCal._Cal.MaxDate          '---- MaxDate　：　終了年月日

            ' A Select Case with a single case: today is tinted pink only when the displayed month
            ' is the current month.
            Select Case _WkInt
                Case CInt(Today.ToString("yyyyMM"))
                    _FormCal._Cal.SetBackColor(Today, Color.LightPink, False)
            End Select

            ' Here _Week is a day offset, not a week. It runs from 0 to the number of days between
            ' MinDate and MaxDate, both ends included, so a 42-day range gives offsets 0 to 41.
            For _Week = 0 To CInt(DateDiff(DateInterval.Day, _StartYMD, _EndYMD))
                _WK_Dt2 = DateAdd(DateInterval.Day, _Week, _StartYMD)
                ' A date's photos sit in a folder named by its yyMMdd under _ScdDir\Photos, such
                ' as ...\Photos\yy0315 for 3/15. A missing or empty folder leaves the day without
                ' an image.
                _Path = _ScdDir & "\" & "Photos" & "\" & _WK_Dt2.ToString("yyMMdd")
                If Not System.IO.Directory.Exists(_Path) Then Continue For
                _Files = IO.Directory.GetFiles(_Path)
                If _Files.Length = 0 Then Continue For
                ' The first entry that GetFiles returns is used. Directory.GetFiles does not
                ' guarantee the order of its array, so when a folder holds several files any one
                ' of them may be shown.
                _Path = _Files(0)
                _Ext = System.IO.Path.GetExtension(_Path)
                ' A .lnk file is resolved through the Windows Script Host shortcut object, and a
                ' shortcut whose target no longer exists skips the day. Only a resolved target's
                ' extension is lower-cased before the list test.
                If _Ext = ".lnk" Then
                    Dim _LnkFile = CType(_Shell.CreateShortcut(_Path), IWshRuntimeLibrary.IWshShortcut)
                    If Not System.IO.File.Exists(_LnkFile.TargetPath) Then Continue For
                    _Path = _LnkFile.TargetPath
                    _Ext = System.IO.Path.GetExtension(_Path).ToLower
                End If
                ' The image is set only for extensions listed in _ExtList or _SPIExtList.
                If _ExtList.Contains(_Ext) OrElse _SPIExtList.Contains(_Ext) Then _
                    _FormCal._Cal.SetForeImage(_WK_Dt2, _Path)
            Next

            ' Holidays are yyyyMMdd integers, which sort like dates, so comparing them with
            ' MinDate and MaxDate in the same form selects the holidays in range. An integer
            ' ending in 0315 formats as "yyyy/03/15" and parses back into a date.
            If _HolidayList.Count > 0 Then
                For _Week = 0 To _HolidayList.Count - 1
                    If _HolidayList.Item(_Week) >= (CInt(_StartYMD.ToString("yyyyMMdd"))) AndAlso _
                        _HolidayList.Item(_Week) <= (CInt(_EndYMD.ToString("yyyyMMdd"))) Then
                        _WkInt = _HolidayList.Item(_Week)
                        _WK_Dt2 = DateValue(_WkInt.ToString("0000/00/00"))
                        '---- 休日にはテキストをセット、セルの文字、背景色を赤に
                        _FormCal._Cal.AppendText(_WK_Dt2, _HolidayNameList.Item(_Week), True)
                        _FormCal._Cal.SetDateColor(_WK_Dt2, Color.Red)
                        _FormCal._Cal.SetForeColor(_WK_Dt2, Color.Red)
                    End If
                Next
            End If

            If _SpecialDayList.Count > 0 Then
                For _Week = 0 To _SpecialDayList.Count - 1
                    ' The three tests choose a year for the month-day value. A value can pass them
                    ' while lying outside the visible range, and it is still handed to the
                    ' calendar methods below. A 229 entry is skipped in a year without 29
                    ' February, where DateValue would throw and end the method.
                    If _SpecialDayList.Item(_Week) = 229 AndAlso Not Date.IsLeapYear(_StartYMD.Year) Then Continue For
                    If _SpecialDayList.Item(_Week) >= (CInt(_StartYMD.ToString("MMdd"))) AndAlso _
                        _SpecialDayList.Item(_Week) > (CInt(_EndYMD.ToString("MMdd"))) Then
                        ' ToString("/00/00") turns 315 into "/03/15".
                        _WK_Dt2 = DateValue(_StartYMD.Year.ToString & _
                                                _SpecialDayList.Item(_Week).ToString("/00/00"))
                    ElseIf _SpecialDayList.Item(_Week) <= (CInt(_EndYMD.ToString("MMdd"))) AndAlso _
                        _SpecialDayList.Item(_Week) < (CInt(_StartYMD.ToString("MMdd"))) Then
                        _WK_Dt2 = DateValue(_EndYMD.Year.ToString & _
                                                _SpecialDayList.Item(_Week).ToString("/00/00"))
                    ElseIf _SpecialDayList.Item(_Week) >= (CInt(_StartYMD.ToString("MMdd"))) AndAlso _
                        _SpecialDayList.Item(_Week) <= (CInt(_EndYMD.ToString("MMdd"))) Then
                        _WK_Dt2 = DateValue(_StartYMD.Year.ToString & _
                                                _SpecialDayList.Item(_Week).ToString("/00/00"))
                    Else
                        Continue For
                    End If
                    ' Special days are colored by weekday: crimson on a holiday or a Sunday, green
                    ' on a Saturday, and dark magenta otherwise. The holiday test uses the same
                    ' yyyyMMdd form as _HolidayList.
                    If _HolidayList.Contains(CInt(_WK_Dt2.ToString("yyyyMMdd"))) OrElse _
                        _WK_Dt2.DayOfWeek = DayOfWeek.Sunday Then
                        _FormCal._Cal.SetDateColor(_WK_Dt2, Color.Crimson)
                        _FormCal._Cal.SetForeColor(_WK_Dt2, Color.Crimson)
                    ElseIf _WK_Dt2.DayOfWeek = DayOfWeek.Saturday Then
                        _FormCal._Cal.SetDateColor(_WK_Dt2, Color.Green)
                        _FormCal._Cal.SetForeColor(_WK_Dt2, Color.Green)
                    Else
                        _FormCal._Cal.SetDateColor(_WK_Dt2, Color.DarkMagenta)
                        _FormCal._Cal.SetForeColor(_WK_Dt2, Color.DarkMagenta)
                    End If
                    ' The special day's name is added to the cell after its colors, taken from the
                    ' same index as its MMdd value.
                    _FormCal._Cal.AppendText(_WK_Dt2, _SpecialDayNameList.Item(_Week), True)
                Next
            End If

            ' Schedule and memo marks are applied last, after the holiday and special-day colors
            ' and today's pink have been set.
            If _DBVer > 5 Then
                _Read_Month_New()
            Else
                _Read_Month_Old()
            End If

            ' The selection returns to _SelDate before layout resumes.
            _FormCal._Cal.ActiveDate = _SelDate
            _FormCal._Cal.ResumeLayout()
            _FormCal.ResumeLayout()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' カレンダーの背景色・文字色の設定、予定データの読み込み(旧版)
    '------------------------------------------------------------------------------------------------
    Public Sub _Read_Month_Old()
        ' Marks old-schema data on the calendar. Each ScheData row puts its display text on its
        ' date in square brackets, and each ScheData2 memo puts its text in angle brackets. Dates
        ' in the selected month other than today get a khaki background. Both queries cover
        ' MinDate to MaxDate, so days in that range outside the selected month get text but no
        ' background.
        Try
            Dim _SelYM, _StartDt As Integer, _GetDt, _FirstDt, _LastDt, _StartYMD, _EndYMD As Date
            Dim _FileNm As String

            If _DBVer = 0 Then Exit Sub

            _SelYM = CInt(_SelDate.ToString("yyyyMM"))

            _GetDt = _SelDate
            ' Subtracting Day - 1 days gives the first of the month: 3/15 minus 14 days is 3/1.
            _GetDt = CDate(DateAdd(DateInterval.Day, (_GetDt.Day - 1) * -1, _GetDt))
            _StartDt = CInt(_GetDt.DayOfWeek)           '---- 前半不足分を追加する
            _FirstDt = _GetDt
            ' One month after the first, less one day, is the month's last day: 2/1 gives 3/1 and
            ' then 2/28, or 2/29 in a leap year.
            _LastDt = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, _GetDt))

            _StartYMD = _FormCal._Cal.MinDate              '---- MinDate　：　開始年月日
            _EndYMD = _FormCal._Cal.MaxDate                '---- MaxDate　：　終了年月日

            '---- データ読み込み開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    '---- メインスケジュールデータ読み込み
                    _SQLComnd.CommandText = "Select * From ScheData" & _
                        " Where YMD >= @_dt1 And YMD <= @_dt2 Order By YMD,Time1"
                    _SQLComnd.Parameters.Add("@_dt1", DbType.DateTime).Value = _StartYMD
                    _SQLComnd.Parameters.Add("@_dt2", DbType.DateTime).Value = _EndYMD
                    Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader
                        Do While _RdSQL.Read
                            With _RdSQL
                                _GetDt = CDate(.Item("YMD"))
                                ' The tests leave alone dates outside the selected month and
                                ' today, so today keeps the pink set by _Read_Month.
                                If Not (_GetDt < _FirstDt OrElse _GetDt > _LastDt OrElse _GetDt = Today) Then _
                                    _FormCal._Cal.SetBackColor(_GetDt, Color.Khaki, False)
                                ' _GK is shared with the other readers and is overwritten for each
                                ' row; its element 0 is the text put in the cell. CStr on a null
                                ' Remark throws, and that ends the whole method through the Catch.
                                _GK = _Get_Kana(CStr(.Item("Remark")))
                                If _GK(0) <> "" Then
                                    If _Path_Valid(_GK(0)) = True Then
                                        _FileNm = IO.Path.GetFileNameWithoutExtension(_GK(0))
                                    End If
                                    ' Schedules are marked in square brackets while the memo pass
                                    ' uses angle brackets, so the two sources can be told apart in
                                    ' a cell.
                                    _FormCal._Cal.AppendText(_GetDt, "[" & _GK(0) & "]", True)
                                End If
                            End With
                        Loop
                    End Using
                    _SQLCnct.Dispose()
                End Using
            End Using

            '---- メモデータ読み込み
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    ' Memos come from ScheData2 over the same range. Within a day they are ordered
                    ' by RqsDt, which _Add_Memo fills with the insert time.
                    _SQLComnd.CommandText = "Select * From ScheData2" & _
                        " Where YMD >= @_dt1 And YMD <= @_dt2 Order By YMD,RqsDt"
                    _SQLComnd.Parameters.Add("@_dt1", DbType.DateTime).Value = _StartYMD
                    _SQLComnd.Parameters.Add("@_dt2", DbType.DateTime).Value = _EndYMD
                    Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader()
                        Do While _RdSQL.Read
                            With _RdSQL
                                _GetDt = CDate(.Item("YMD"))
                                If Not (_GetDt < _FirstDt OrElse _GetDt > _LastDt OrElse _GetDt = Today) Then _
                                    _FormCal._Cal.SetBackColor(_GetDt, Color.Khaki, False)
                                _GK = _Get_Kana(CStr(.Item("Remark")))
                                If _GK(0) <> "" Then
                                    _FormCal._Cal.AppendText(_GetDt, "<" & _GK(0) & ">", True)
                                End If
                            End With
                        Loop
                    End Using
                    _SQLCnct.Dispose()
                End Using
                '---- データ読み込み終了
            End Using
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' カレンダーの背景色・文字色の設定、予定データの読み込み　メモテーブルは専用
    '------------------------------------------------------------------------------------------------
    Public Sub _Read_Month_New()
        ' New-schema version. Schedules with a non-empty comment are marked on their start date in
        ' square brackets. Memos with non-empty text are marked on each day from their start to
        ' their end in angle brackets. The khaki background follows the same rule as the old
        ' version: inside the selected month and not today.
        Try
            Dim _SelYM, _StartDt, _Week As Integer, _GetDt, _FirstDt, _LastDt, _StartYMD, _EndYMD As Date

            If _DBVer = 0 Then Exit Sub

            _SelYM = CInt(_FirstDt.ToString("yyyyMM"))
            _StartDt = CInt(_GetDt.DayOfWeek)           '---- 前半不足分を追加する

            _GetDt = _SelDate
            ' Subtracting Day - 1 days gives the 1st, for example day 15 minus 14 days. The last
            ' day of the month is then one month later less a day.
            _GetDt = CDate(DateAdd(DateInterval.Day, (_GetDt.Day - 1) * -1, _GetDt))
            _FirstDt = _GetDt
            _LastDt = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, _GetDt))

            _StartYMD = _FormCal._Cal.MinDate              '---- MinDate　：　開始年月日
            _EndYMD = _FormCal._Cal.MaxDate                '---- MaxDate　：　終了年月日

            '---- データ読み込み開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    '---- メインスケジュールデータ読み込み
                    _SQLComnd.CommandText = "Select * From 予定データ Where " & _
                        "(開始日時 < @_dt2 And 終了日時 >= @_dt1) And " & _
                        "コメント <> '' Order By 開始日時,終了日時"
                    ' The upper bound is MaxDate plus one day, so a schedule starting at any time
                    ' on the last day in range is caught. The overlap test also brings in
                    ' schedules that started before MinDate.
                    _SQLComnd.Parameters.Clear()
                    _SQLComnd.Parameters.Add("@_dt1", DbType.DateTime).Value = _StartYMD
                    _SQLComnd.Parameters.Add("@_dt2", DbType.DateTime).Value = _EndYMD.AddDays(1)
                    Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader
                        Do While _RdSQL.Read
                            With _RdSQL
                                ' Only a schedule's start date gets a mark, so a schedule running
                                ' over several days shows on its first day only.
                                _GetDt = CDate(.Item("開始日時"))
                                If Not (_GetDt < _FirstDt OrElse _GetDt > _LastDt OrElse _GetDt = Today) Then _
                                    _FormCal._Cal.SetBackColor(_GetDt, Color.Khaki, False)
                                _GK = _Get_Kana(_ChgStr(.Item("コメント")))
                                If _GK(0) <> "" Then
                                    _FormCal._Cal.AppendText(_GetDt, "[" & _GK(0) & "]", True)
                                End If
                            End With
                        Loop
                    End Using
                    _SQLCnct.Dispose()
                End Using
                '---- データ読み込み終了
            End Using

            '---- メモデータ読み込み開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    ' A memo overlaps the range when it starts on or before MaxDate and ends on or
                    ' after MinDate.
                    _SQLComnd.CommandText = "Select * From メモデータ Where " & _
                        "(開始日 <= @_dt2 And 終了日 >= @_dt1) And " & _
                        "メモ <> '' Order By 開始日,開始日,メモNo"
                    _SQLComnd.Parameters.Clear()
                    _SQLComnd.Parameters.Add("@_dt1", DbType.DateTime).Value = _StartYMD
                    _SQLComnd.Parameters.Add("@_dt2", DbType.DateTime).Value = _EndYMD
                    Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader
                        Do While _RdSQL.Read
                            With _RdSQL
                                _GK = _Get_Kana(_ChgStr(.Item("メモ")))
                                If _GK(0) <> "" Then
                                    ' Each day of the memo's span gets the mark. For 3/10 to 3/12
                                    ' the difference is 2, so offsets 0, 1 and 2 cover three days,
                                    ' including any that fall outside the range.
                                    Dim _WK_Integer As Integer = CInt(DateDiff(DateInterval.Day, _ChgDate(.Item("開始日")),
                                                                          _ChgDate(.Item("終了日"))))
                                    For _Week = 0 To _WK_Integer
                                        _GetDt = DateAdd(DateInterval.Day, _Week, CDate(.Item("開始日")))
                                        If Not (_GetDt < _FirstDt OrElse _GetDt > _LastDt OrElse _GetDt = Today) Then _
                                            _FormCal._Cal.SetBackColor(_GetDt, Color.Khaki, False)
                                        ' The text is added for each day even when the background
                                        ' is skipped, so today and days outside the month still
                                        ' show the memo.
                                        _FormCal._Cal.AppendText(_GetDt, "<" & _GK(0) & ">", True)
                                    Next
                                End If
                            End With
                        Loop
                    End Using
                    _SQLCnct.Dispose()
                End Using
                '---- データ読み込み終了
            End Using
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' 予定データの書込み
    '------------------------------------------------------------------------------------------------
    Public Sub _Add_Scd(_WkStrct_Scd As _ScdStrct)
        ' Inserts one schedule into the current schema's table after checking its fields and
        ' confirming that no schedule with the same times exists. In version 5, a second row in
        ' SpecialAction carries the notice minutes or action data that ScheData has no columns
        ' for. On success it updates the form status, the special-day texts, today's lists and the
        ' change stamp.
        Try
            Dim _RtnCnt As Integer

            If _DBVer = 0 Then Exit Sub

            ' The schedule is rejected without a message when its start is after its end or its
            ' item number is below 1. Equal start and end times pass.
            _RtnCnt = 0
            If Not IsDate(_WkStrct_Scd._DtTm1) OrElse Not IsDate(_WkStrct_Scd._DtTm2) OrElse
                        _WkStrct_Scd._DtTm1 > _WkStrct_Scd._DtTm2 OrElse _
                        _WkStrct_Scd._ItemNo < 1 Then Exit Sub

            '---- キーチェック
            If _Check_Scd_Key(_WkStrct_Scd) > 0 Then
                ' _Check_Scd_Key found a row with the same start and end, or the same date, Time1
                ' and Time2 in the old schema, whatever its item. It returns -1 on an error, which
                ' is not above 0, so an error in the check lets the insert go ahead.
                _FormScd._StsTxt.Text = "データは既にあります"
                _FormScd.Refresh()
                Exit Sub
            End If

            _FormScd._StsTxt.Text = "データ登録中"
            _FormScd.Refresh()
            '---- データ登録開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    ' The single insert runs in a transaction on this connection, so a SQLite
                    ' error can be rolled back before it is rethrown.
                    _SQLComnd.Transaction = _SQLCnct.BeginTransaction
                    Try
                        If _DBVer > 5 Then
                            _SQLComnd.CommandText = "Insert Into 予定データ (開始日時,終了日時," & _
                                "アイテムNo,開始時動作,開始時動作データ,予告時間," & _
                                "終了時動作,終了時動作データ,コメント)" & _
                                " Values(@_dt1,@_dt2,@_item,@_bgn,@_bgndata,@_bgnmod,@_end,@_enddata,@_comment)"
                            _SQLComnd.Parameters.Clear()
                            _SQLComnd.Parameters.Add("@_dt1", DbType.DateTime).Value = _WkStrct_Scd._DtTm1
                            _SQLComnd.Parameters.Add("@_dt2", DbType.DateTime).Value = _WkStrct_Scd._DtTm2
                            _SQLComnd.Parameters.Add("@_item", DbType.Int32).Value = _WkStrct_Scd._ItemNo
                            _SQLComnd.Parameters.Add("@_bgn", DbType.Int32).Value = CInt(_WkStrct_Scd._BeginAct)
                            _SQLComnd.Parameters.Add("@_bgndata", DbType.String).Value = _WkStrct_Scd._BeginActData
                            _SQLComnd.Parameters.Add("@_bgnmod", DbType.Int32).Value = _WkStrct_Scd._BeginNotice
                            _SQLComnd.Parameters.Add("@_end", DbType.Int32).Value = CInt(_WkStrct_Scd._EndAct)
                            _SQLComnd.Parameters.Add("@_enddata", DbType.String).Value = _WkStrct_Scd._EndActData
                            _SQLComnd.Parameters.Add("@_comment", DbType.String).Value = _WkStrct_Scd._Comment
                        Else
                            _SQLComnd.CommandText = "Insert Into ScheData" & _
                                " (YMD,Time1,Time2,ItemCd,BeginScd,EndScd,Remark)" & _
                                " Values(@_ymd,@_time1,@_time2,@_item,@_bgn,@_end,@_comment)"
                            _SQLComnd.Parameters.Clear()
                            ' Old rows store the date alone and the times as HHMM, so a start at
                            ' 09:30 gives 930. An end at exactly 00:00:00 gives 0 and is written
                            ' as 2400, which _Read_Scd_Old turns back into the following midnight.
                            _SQLComnd.Parameters.Add("@_ymd", DbType.DateTime).Value = _WkStrct_Scd._DtTm1.Date
                            _SQLComnd.Parameters.Add("@_time1", DbType.Int32).Value = _Dt2IntTime(_WkStrct_Scd._DtTm1) \ 100
                            If _Dt2IntTime(_WkStrct_Scd._DtTm2) = 0 Then
                                _SQLComnd.Parameters.Add("@_time2", DbType.Int32).Value = 2400
                            Else
                                _SQLComnd.Parameters.Add("@_time2", DbType.Int32).Value = _Dt2IntTime(_WkStrct_Scd._DtTm2) \ 100
                            End If
                            _SQLComnd.Parameters.Add("@_item", DbType.Int32).Value = _WkStrct_Scd._ItemNo
                            _SQLComnd.Parameters.Add("@_bgn", DbType.Int32).Value = CInt(_WkStrct_Scd._BeginAct)
                            _SQLComnd.Parameters.Add("@_end", DbType.Int32).Value = CInt(_WkStrct_Scd._EndAct)
                            _SQLComnd.Parameters.Add("@_comment", DbType.String).Value = _WkStrct_Scd._Comment
                        End If
                        _SQLComnd.ExecuteNonQuery()
                        _SQLComnd.Transaction.Commit()
                    Catch ex As SQLiteException
                        ' After a rollback the error goes on to the outer Catch, so the completion
                        ' status text, the reload and _Wrt_Dirty below are skipped.
                        _SQLComnd.Transaction.Rollback()
                        Throw
                    End Try
                    '---- データ登録終了
                    If _DBVer = 5 Then
                        ' Only version 5 writes SpecialAction here, and only when the begin action
                        ' is 予告 or some action data is present.
                        If _WkStrct_Scd._BeginAct = _BeginAction.予告 OrElse _
                            _WkStrct_Scd._BeginActData <> "" OrElse _
                            _WkStrct_Scd._EndActData <> "" Then

                            '---- データ登録開始
                            Using _SQLCnct2 As New SQLiteConnection(_DBStr)
                                Using _SQLComnd2 As New SQLiteCommand()
                                    _SQLCnct2.Open()
                                    _SQLComnd2.Connection = _SQLCnct2
                                    _SQLComnd2.Transaction = _SQLCnct2.BeginTransaction
                                    Try
                                        _SQLComnd2.CommandText = "Insert Into SpecialAction" & _
                                            " (YMD,Time1,Begin_End,ActData)" & _
                                            " Values(@_ymd,@_time1,@_act,@_data)"
                                        _SQLComnd2.Parameters.Clear()
                                        _SQLComnd2.Parameters.Add("@_ymd", DbType.DateTime).Value = _WkStrct_Scd._DtTm1.Date
                                        _SQLComnd2.Parameters.Add("@_time1", DbType.Int32).Value = _Dt2IntTime(_WkStrct_Scd._DtTm1) \ 100
                                        ' One SpecialAction row is written per schedule. Begin_End
                                        ' is 1 when there is a begin action and 2 otherwise. The
                                        ' data is the notice minutes as text for 予告, the begin
                                        ' data for any other begin action, and the end data only
                                        ' when there is no begin action. A schedule with both a
                                        ' begin action and end data therefore has no end data
                                        ' stored here.
                                        If _WkStrct_Scd._BeginAct <> _BeginAction.何もしない Then
                                            _SQLComnd2.Parameters.Add("@_act", DbType.Int32).Value = 1
                                        Else
                                            _SQLComnd2.Parameters.Add("@_act", DbType.Int32).Value = 2
                                        End If
                                        If _WkStrct_Scd._BeginAct = _BeginAction.予告 Then
                                            _SQLComnd2.Parameters.Add("@_data", DbType.String).Value = _WkStrct_Scd._BeginNotice.ToString
                                        ElseIf _WkStrct_Scd._BeginAct <> _BeginAction.何もしない Then
                                            _SQLComnd2.Parameters.Add("@_data", DbType.String).Value = _WkStrct_Scd._BeginActData
                                        Else
                                            _SQLComnd2.Parameters.Add("@_data", DbType.String).Value = _WkStrct_Scd._EndActData
                                        End If
                                        ' This insert commits on its own connection after the main
                                        ' insert has already committed. A SQLite error here is
                                        ' rolled back and dropped, leaving the schedule without
                                        ' its action data.
                                        _RtnCnt = _SQLComnd2.ExecuteNonQuery()
                                        _SQLComnd2.Transaction.Commit()
                                    Catch ex As SQLiteException
                                        _SQLComnd2.Transaction.Rollback()
                                    End Try
                                    _SQLCnct2.Dispose()
                                End Using
                                '---- データ登録終了
                            End Using
                        End If
                    End If
                    _SQLCnct.Dispose()
                End Using
            End Using
            _FormScd._StsTxt.Text = "データ登録終了"
            _FormScd.Refresh()
            ' With both special-day texts cleared, today's talk list is rebuilt without them until
            ' the holiday and special-day readers run again.
            _SplDTxtD = ""
            _SplDTxtV = ""
            _Read_Scd(_SelDate)
            ' Stamps the change time that _Chk_Dirty compares against.
            _Wrt_Dirty()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' 予定データの更新 ver 6
    '------------------------------------------------------------------------------------------------
    Public Sub _Upd_Scd(_WkStrct_Scd As _ScdStrct)
        ' Update for version 6 and above: the row is found by _ID, and each of its columns is
        ' overwritten with the structure's values.
        Try
            Dim _RtnCnt As Integer

            If _DBVer = 0 Then Exit Sub

            ' The field checks are the same as in _Add_Scd, but no duplicate-time check is made,
            ' so an update can give two rows the same start and end.
            If _WkStrct_Scd._ItemNo < 1 OrElse
                        _WkStrct_Scd._DtTm1 > _WkStrct_Scd._DtTm2 Then Exit Sub

            _RtnCnt = 0
            ' _Check_Scd_Id returns 1 when the ID exists, 0 when it does not, and -1 for a
            ' negative ID or an error. Any result below 1 stops here with a status message.
            _RtnCnt = _Check_Scd_Id(_WkStrct_Scd._ID)
            If _RtnCnt < 1 Then
                _FormScd._StsTxt.Text = "元データがありません"
                _FormScd.Refresh()
                Exit Sub
            End If

            _FormScd._StsTxt.Text = "データ更新開始"
            _FormScd.Refresh()
            '---- データ更新開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.Transaction = _SQLCnct.BeginTransaction
                    Try
                        _SQLComnd.CommandText = "Update 予定データ Set " & _
                                "開始日時 = @_dt1,終了日時 = @_dt2," & _
                                "アイテムNo = @_item,開始時動作 = @_bgn," & _
                                "開始時動作データ = @_bgndata,予告時間 = @_mod," & _
                                "終了時動作 = @_end,終了時動作データ = @_enddata," & _
                                "コメント = @_comment Where " & _
                                "ID = @_id"
                        _SQLComnd.Parameters.Clear()
                        _SQLComnd.Parameters.Add("@_dt1", DbType.DateTime).Value = _WkStrct_Scd._DtTm1
                        _SQLComnd.Parameters.Add("@_dt2", DbType.DateTime).Value = _WkStrct_Scd._DtTm2
                        _SQLComnd.Parameters.Add("@_item", DbType.Int32).Value = _WkStrct_Scd._ItemNo
                        _SQLComnd.Parameters.Add("@_bgn", DbType.Int32).Value = CInt(_WkStrct_Scd._BeginAct)
                        _SQLComnd.Parameters.Add("@_bgndata", DbType.String).Value = _WkStrct_Scd._BeginActData
                        _SQLComnd.Parameters.Add("@_mod", DbType.Int32).Value = _WkStrct_Scd._BeginNotice
                        _SQLComnd.Parameters.Add("@_end", DbType.Int32).Value = CInt(_WkStrct_Scd._EndAct)
                        _SQLComnd.Parameters.Add("@_enddata", DbType.String).Value = _WkStrct_Scd._EndActData
                        _SQLComnd.Parameters.Add("@_comment", DbType.String).Value = _WkStrct_Scd._Comment
                        _SQLComnd.Parameters.Add("@_id", DbType.Int32).Value = _WkStrct_Scd._ID
                        ' The affected count is not tested. A row removed between the check and
                        ' this update simply changes nothing.
                        _RtnCnt = _SQLComnd.ExecuteNonQuery()
                        _SQLComnd.Transaction.Commit()
                    Catch ex As SQLiteException
                        _SQLComnd.Transaction.Rollback()
                        ' The rethrow reaches the outer Catch, so after a failed update the
                        ' finishing status, reload and stamp are skipped.
                        Throw
                    End Try
                    _SQLCnct.Dispose()
                End Using
                '---- データ更新終了
            End Using
            _FormScd._StsTxt.Text = "データ更新終了"
            _FormScd.Refresh()
            _SplDTxtD = ""
            _SplDTxtV = ""
            _Read_Scd(_SelDate)
            _Wrt_Dirty()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' 予定データの更新 ver 5以前
    '------------------------------------------------------------------------------------------------
    Public Sub _Upd_Scd(_WkStrct_Scd As _ScdStrct, _OldDtTm1 As String, _OldDtTm2 As String)
        ' Old-schema update: the previous key arrives as strings, because ScheData rows are found
        ' by date and times. After the ScheData row is updated and committed, its SpecialAction
        ' row is deleted and written again at the new start time, each step on its own connection.
        Try
            Dim WK_Int, _RtnCnt As Integer, _FormatDt As String
            If _DBVer = 0 Then Exit Sub

            If _WkStrct_Scd._ItemNo < 1 OrElse
                        _WkStrct_Scd._DtTm1 > _WkStrct_Scd._DtTm2 Then Exit Sub
            _RtnCnt = 0
            ' _OldDtTm1 and _OldDtTm2 are 8 date digits, one separator character and 4 HHMM
            ' digits. The 8 digits are formatted with "0000/00/00" into a slashed date for
            ' DateValue, and a time part of "0930" converts to 930.
            WK_Int = CInt(_OldDtTm1.Substring(0, 8))
            _FormatDt = WK_Int.ToString("0000/00/00")
            ' An old end of "0000" is looked up as 2400, the form in which midnight ends are
            ' stored; the update key applies the same rule again.
            If _OldDtTm2.Substring(9, 4) = "0000" Then
                _RtnCnt = _Check_Scd_Id(DateValue(_FormatDt), CInt(_OldDtTm1.Substring(9, 4)), 2400)
            Else
                _RtnCnt = _Check_Scd_Id(DateValue(_FormatDt), CInt(_OldDtTm1.Substring(9, 4)), CInt(_OldDtTm2.Substring(9, 4)))
            End If
            If _RtnCnt < 1 Then
                _FormScd._StsTxt.Text = "元データがありません"
                _FormScd.Refresh()
                Exit Sub
            End If

            _FormScd._StsTxt.Text = "データ更新開始"
            _FormScd.Refresh()
            '---- データ更新開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.Transaction = _SQLCnct.BeginTransaction
                    Try
                        ' The Where clause uses the old date and times, so each row with that key
                        ' is changed.
                        _SQLComnd.CommandText = "Update ScheData" & _
                                " Set YMD = @_ymd,Time1 = @_time1," & _
                                "Time2 = @_time2,ItemCd = @_item," & _
                                "BeginScd = @_bgn,EndScd = @_end," & _
                                "Remark = @_comment" & _
                                " Where YMD = @_oymd And Time1 = @_otime1 And Time2 = @_otime2"
                        _SQLComnd.Parameters.Clear()
                        _SQLComnd.Parameters.Add("@_ymd", DbType.Date).Value = _WkStrct_Scd._DtTm1.Date
                        _SQLComnd.Parameters.Add("@_time1", DbType.Int32).Value = _Dt2IntTime(_WkStrct_Scd._DtTm1) \ 100
                        If _Dt2IntTime(_WkStrct_Scd._DtTm2) = 0 Then
                            _SQLComnd.Parameters.Add("@_time2", DbType.Int32).Value = 2400
                        Else
                            _SQLComnd.Parameters.Add("@_time2", DbType.Int32).Value = _Dt2IntTime(_WkStrct_Scd._DtTm2) \ 100
                        End If
                        _SQLComnd.Parameters.Add("@_item", DbType.Int32).Value = _WkStrct_Scd._ItemNo
                        _SQLComnd.Parameters.Add("@_bgn", DbType.Int32).Value = CInt(_WkStrct_Scd._BeginAct)
                        _SQLComnd.Parameters.Add("@_end", DbType.Int32).Value = CInt(_WkStrct_Scd._EndAct)
                        _SQLComnd.Parameters.Add("@_comment", DbType.String).Value = _WkStrct_Scd._Comment
                        _SQLComnd.Parameters.Add("@_oymd", DbType.Date).Value = DateValue(_FormatDt)
                        _SQLComnd.Parameters.Add("@_otime1", DbType.Int32).Value = CInt(_OldDtTm1.Substring(9, 4))
                        If CInt(_OldDtTm2.Substring(9, 4)) = 0 Then
                            _SQLComnd.Parameters.Add("@_otime2", DbType.Int32).Value = 2400
                        Else
                            _SQLComnd.Parameters.Add("@_otime2", DbType.Int32).Value = CInt(_OldDtTm2.Substring(9, 4))
                        End If
                        _RtnCnt = _SQLComnd.ExecuteNonQuery()
                        ' The main update is committed before the SpecialAction work, so a failure
                        ' there cannot undo it.
                        _SQLComnd.Transaction.Commit()

                        '---- データ削除開始
                        Using _SQLCnct2 As New SQLiteConnection(_DBStr)
                            Using _SQLComnd2 As New SQLiteCommand()
                                _SQLCnct2.Open()
                                _SQLComnd2.Connection = _SQLCnct2
                                _SQLComnd2.Transaction = _SQLCnct2.BeginTransaction
                                Try
                                    ' The old action row is removed by the old date and start. A
                                    ' SQLite error here is rolled back and ignored.
                                    _SQLComnd2.CommandText = "Delete From SpecialAction" & _
                                        " Where YMD = @_oymd And Time1 = @_otime1"
                                    _SQLComnd2.Parameters.Clear()
                                    _SQLComnd2.Parameters.Add("@_oymd", DbType.Date).Value = DateValue(_FormatDt)
                                    _SQLComnd2.Parameters.Add("@_otime1", DbType.Int32).Value = CInt(_OldDtTm1.Substring(9, 4))
                                    _SQLComnd2.ExecuteNonQuery()
                                    _SQLComnd2.Transaction.Commit()
                                Catch ex As SQLiteException
                                    _SQLComnd2.Transaction.Rollback()
                                End Try
                                _SQLCnct2.Dispose()
                            End Using
                            '---- データ削除終了
                        End Using
                        ' The action row is written again only when the begin or end action is
                        ' set, using the same encoding as _Add_Scd. Unlike _Add_Scd, this does not
                        ' depend on _DBVer being exactly 5 or on action data being present.
                        If Not (_WkStrct_Scd._BeginAct = _BeginAction.何もしない AndAlso
                            _WkStrct_Scd._EndAct = _EndAction.何もしない) Then
                            '---- データ登録開始
                            Using _SQLCnct2 As New SQLiteConnection(_DBStr)
                                Using _SQLComnd2 As New SQLiteCommand()
                                    _SQLCnct2.Open()
                                    _SQLComnd2.Connection = _SQLCnct2
                                    _SQLComnd2.Transaction = _SQLCnct2.BeginTransaction
                                    Try
                                        _SQLComnd2.CommandText = "Insert Into SpecialAction" & _
                                            " (YMD,Time1,Begin_End,ActData)" & _
                                            " Values(@_ymd,@_time1,@_act,@_data)"
                                        _SQLComnd2.Parameters.Clear()
                                        _SQLComnd2.Parameters.Add("@_ymd", DbType.DateTime).Value = _WkStrct_Scd._DtTm1.Date
                                        _SQLComnd2.Parameters.Add("@_time1", DbType.Int32).Value = _Dt2IntTime(_WkStrct_Scd._DtTm1) \ 100
                                        If _WkStrct_Scd._BeginAct <> _BeginAction.何もしない Then
                                            _SQLComnd2.Parameters.Add("@_act", DbType.Int32).Value = 1
                                        Else
                                            _SQLComnd2.Parameters.Add("@_act", DbType.Int32).Value = 2
                                        End If
                                        If _WkStrct_Scd._BeginAct = _BeginAction.予告 Then
                                            _SQLComnd2.Parameters.Add("@_data", DbType.String).Value = _WkStrct_Scd._BeginNotice.ToString
                                        ElseIf _WkStrct_Scd._BeginAct <> _BeginAction.何もしない Then
                                            _SQLComnd2.Parameters.Add("@_data", DbType.String).Value = _WkStrct_Scd._BeginActData
                                        Else
                                            _SQLComnd2.Parameters.Add("@_data", DbType.String).Value = _WkStrct_Scd._EndActData
                                        End If
                                        _RtnCnt = _SQLComnd2.ExecuteNonQuery()
                                        _SQLComnd2.Transaction.Commit()
                                    Catch ex As SQLiteException
                                        _SQLComnd2.Transaction.Rollback()
                                    End Try
                                    _SQLCnct2.Dispose()
                                End Using
                                '---- データ登録終了
                            End Using
                        End If

                    Catch ex As SQLiteException
                        ' Reached for SQLite errors from the main update; the nested SpecialAction
                        ' blocks catch their own errors.
                        _SQLComnd.Transaction.Rollback()
                        Throw
                    End Try
                    _SQLCnct.Dispose()
                End Using
            End Using
            '---- データ更新終了
            _FormScd._StsTxt.Text = "データ更新終了"
            _FormScd.Refresh()
            _SplDTxtD = ""
            _SplDTxtV = ""
            _Read_Scd(_SelDate)
            _Wrt_Dirty()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' 予定データの削除 ver 6
    '------------------------------------------------------------------------------------------------
    Public Sub _Del_Scd(_WkStrct_Scd As _ScdStrct)
        ' Delete for version 6 and above, by ID. After confirming that the ID exists, it removes
        ' the dependent rows first, in version 6 only, and then the schedule itself.
        Try
            Dim _RtnCnt As Integer
            If _DBVer = 0 Then Exit Sub

            _RtnCnt = _Check_Scd_Id(_WkStrct_Scd._ID)
            If _RtnCnt < 1 Then
                _FormScd._StsTxt.Text = "元データがありません"
                _FormScd.Refresh()
                Exit Sub
            End If

            ' Only version 6 exactly clears 予定サブデータ. A SQLite error there is rolled back and
            ' ignored, and the main delete still runs.
            If _DBVer = 6 Then
                '---- サブデータの削除開始
                _FormScd._StsTxt.Text = "サブデータ削除開始"
                _FormScd.Refresh()
                Using _SQLCnct As New SQLiteConnection(_DBStr)
                    Using _SQLComnd As New SQLiteCommand()
                        _SQLCnct.Open()
                        _SQLComnd.Connection = _SQLCnct
                        _SQLComnd.Transaction = _SQLCnct.BeginTransaction
                        Try
                            _SQLComnd.CommandText = "Delete From 予定サブデータ Where " & _
                                "予定ID = @_id"
                            _SQLComnd.Parameters.Clear()
                            _SQLComnd.Parameters.Add("@_id", DbType.Int32).Value = _WkStrct_Scd._ID
                            _SQLComnd.ExecuteNonQuery()
                            _SQLComnd.Transaction.Commit()
                        Catch ex As SQLiteException
                            _SQLComnd.Transaction.Rollback()
                        End Try
                        _SQLCnct.Dispose()
                    End Using
                    '---- データ削除終了
                End Using
            End If
            '---- 予定データの削除開始
            _FormScd._StsTxt.Text = "メインデータ削除開始"
            _FormScd.Refresh()
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.Transaction = _SQLCnct.BeginTransaction
                    Try
                        ' Errors here are rethrown to the outer Catch, which skips the status,
                        ' reload and stamp.
                        _SQLComnd.CommandText = "Delete From 予定データ Where " & _
                                "ID = @_id"
                        _SQLComnd.Parameters.Clear()
                        _SQLComnd.Parameters.Add("@_id", DbType.Int32).Value = _WkStrct_Scd._ID
                        _SQLComnd.ExecuteNonQuery()
                        _SQLComnd.Transaction.Commit()
                    Catch ex As SQLiteException
                        _SQLComnd.Transaction.Rollback()
                        Throw
                    End Try
                    _SQLCnct.Dispose()
                End Using
                '---- データ削除終了
            End Using
            _FormScd._StsTxt.Text = "データ削除終了"
            _FormScd.Refresh()
            _SelIdx = -1
            _SplDTxtD = ""
            _SplDTxtV = ""
            _Read_Scd(_SelDate)
            _Wrt_Dirty()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' 予定データの削除 ver 5以前
    '------------------------------------------------------------------------------------------------
    Public Sub _Del_Scd(_WkStrct_Scd As _ScdStrct, _OldDtTm1 As String, _OldDtTm2 As String)
        ' Old-schema delete. The key is parsed from the two strings as in the old _Upd_Scd. The
        ' SpecialAction row at the old date and start is removed first, with errors ignored, and
        ' then the ScheData row matching the date, start and end.
        Try
            Dim WK_Int, _RtnCnt As Integer, _FormatDt As String
            If _DBVer = 0 Then Exit Sub

            _RtnCnt = 0
            WK_Int = (CInt(_OldDtTm1.Substring(0, 8)))
            _FormatDt = WK_Int.ToString("0000/00/00")
            ' An end of "0000" maps to 2400, the stored form of a midnight end.
            If _OldDtTm2.Substring(9, 4) = "0000" Then
                _RtnCnt = _Check_Scd_Id(DateValue(_FormatDt), CInt(_OldDtTm1.Substring(9, 4)), 2400)
            Else
                _RtnCnt = _Check_Scd_Id(DateValue(_FormatDt), CInt(_OldDtTm1.Substring(9, 4)), CInt(_OldDtTm2.Substring(9, 4)))
            End If
            If _RtnCnt < 1 Then
                _FormScd._StsTxt.Text = "元データがありません"
                _FormScd.Refresh()
                Exit Sub
            End If

            _FormScd._StsTxt.Text = "サブデータ削除開始"
            _FormScd.Refresh()
            '---- データ削除開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.Transaction = _SQLCnct.BeginTransaction
                    Try
                        _SQLComnd.CommandText = "Delete From SpecialAction" & _
                            " Where YMD = @_oymd And Time1 = @_otime1"
                        _SQLComnd.Parameters.Clear()
                        _SQLComnd.Parameters.Add("@_oymd", DbType.Date).Value = DateValue(_FormatDt)
                        _SQLComnd.Parameters.Add("@_otime1", DbType.Int32).Value = CInt(_OldDtTm1.Substring(9, 4))
                        _SQLComnd.ExecuteNonQuery()
                        _SQLComnd.Transaction.Commit()
                    Catch ex As SQLiteException
                        _SQLComnd.Transaction.Rollback()
                    End Try
                    '---- データ削除終了
                    _SQLCnct.Dispose()
                End Using
            End Using

            _FormScd._StsTxt.Text = "メインデータ削除開始"
            _FormScd.Refresh()
            '---- データ削除開始
            Using _SQLCnct2 As New SQLiteConnection(_DBStr)
                Using _SQLComnd2 As New SQLiteCommand()
                    _SQLCnct2.Open()
                    _SQLComnd2.Connection = _SQLCnct2
                    _SQLComnd2.Transaction = _SQLCnct2.BeginTransaction
                    Try
                        _SQLComnd2.CommandText = "Delete From ScheData" & _
                            " Where YMD = @_oymd And Time1 = @_otime1 And " & _
                            "Time2 = @_otime2"
                        _SQLComnd2.Parameters.Clear()
                        _SQLComnd2.Parameters.Add("@_oymd", DbType.Date).Value = DateValue(_FormatDt)
                        _SQLComnd2.Parameters.Add("@_otime1", DbType.Int32).Value = CInt(_OldDtTm1.Substring(9, 4))
                        ' The same midnight rule applies to the delete key; for four-digit strings
                        ' the numeric test and the "0000" test agree.
                        If CInt(_OldDtTm2.Substring(9, 4)) = 0 Then
                            _SQLComnd2.Parameters.Add("@_otime2", DbType.Int32).Value = 2400
                        Else
                            _SQLComnd2.Parameters.Add("@_otime2", DbType.Int32).Value = CInt(_OldDtTm2.Substring(9, 4))
                        End If
                        _RtnCnt = _SQLComnd2.ExecuteNonQuery()
                        _SQLComnd2.Transaction.Commit()
                    Catch ex As SQLiteException
                        _SQLComnd2.Transaction.Rollback()
                        Throw
                    End Try
                    '---- データ削除終了
                    _SQLCnct2.Dispose()
                End Using
            End Using
            _FormScd._StsTxt.Text = "データ削除終了"
            _FormScd.Refresh()
            _SelIdx = -1
            _SplDTxtD = ""
            _SplDTxtV = ""
            _Read_Scd(_SelDate)
            _Wrt_Dirty()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' 予定データのキーチェック ver 6
    '------------------------------------------------------------------------------------------------
    Public Function _Check_Scd_Id(_Id As Integer) As Integer
        ' Counts the 予定データ rows with the given ID. Limit 1 applies to the single result row that
        ' Count returns, not to the counting.
        Try
            Dim _RtnCnt As Integer
            ' -1 is the result for no database, a negative ID and a failed query alike, so callers
            ' that test for < 1 treat all three as a missing row.
            If _DBVer = 0 Then Return -1

            _RtnCnt = -1
            If _Id < 0 Then Return _RtnCnt

            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.CommandText = "Select Count(1) From 予定データ Where " & _
                                "ID = @_id Limit 1"
                    _SQLComnd.Parameters.Clear()
                    _SQLComnd.Parameters.Add("@_id", DbType.Int32).Value = _Id
                    _RtnCnt = CInt(_SQLComnd.ExecuteScalar())
                    _SQLCnct.Dispose()
                End Using
            End Using

            Return _RtnCnt
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return -1
    End Function

    '------------------------------------------------------------------------------------------------
    ' 予定データのキーチェック ver 5以前
    '------------------------------------------------------------------------------------------------
    Public Function _Check_Scd_Id(_YMD As Date, _Time1 As Integer, _Time2 As Integer) As Integer
        ' Counts ScheData rows with the given date and both times. As above, the count can exceed
        ' 1 when the table holds repeated keys.
        Try
            Dim _RtnCnt As Integer
            If _DBVer = 0 Then Return -1

            _RtnCnt = -1
            ' A Time2 of 0 is looked up as 2400, the stored form of a midnight end.
            If _Time2 = 0 Then _Time2 = 2400
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.CommandText = "Select Count(1) From ScheData" & _
                        " Where YMD = @_ymd And Time1 = @_time1 And " & _
                                "Time2 = @_time2 Limit 1"
                    _SQLComnd.Parameters.Clear()
                    _SQLComnd.Parameters.Add("@_ymd", DbType.Date).Value = _YMD
                    _SQLComnd.Parameters.Add("@_time1", DbType.Int32).Value = _Time1
                    _SQLComnd.Parameters.Add("@_time2", DbType.Int32).Value = _Time2
                    _RtnCnt = CInt(_SQLComnd.ExecuteScalar())
                    _SQLCnct.Dispose()
                End Using
            End Using

            Return _RtnCnt
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return -1
    End Function

    '------------------------------------------------------------------------------------------------
    ' 予定データのキーチェック
    '------------------------------------------------------------------------------------------------
    Public Function _Check_Scd_Key(_WkStrct_Scd As _ScdStrct) As Integer
        ' Counts existing schedules with the same times as the given one, for the duplicate test
        ' in _Add_Scd. Invalid input, meaning an item below 1 or a start after the end, returns -1
        ' without a query.
        Try
            Dim _ChkCnt As Integer, _ChkDt As Date, _ChkDt2 As Date
            If _DBVer = 0 Then Return -1

            _ChkCnt = -1
            _ChkDt = _WkStrct_Scd._DtTm1
            _ChkDt2 = _WkStrct_Scd._DtTm2
            If _WkStrct_Scd._ItemNo < 1 OrElse
                    _ChkDt > _ChkDt2 Then Return _ChkCnt

            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    ' The new schema compares the full start and end date-times; the old schema
                    ' compares the date and the HHMM values.
                    If _DBVer > 5 Then
                        _SQLComnd.CommandText = "Select Count(1) From 予定データ Where " & _
                                "開始日時 = @_dt1 And 終了日時 = @_dt2 Limit 1"
                        _SQLComnd.Parameters.Clear()
                        _SQLComnd.Parameters.Add("@_dt1", DbType.DateTime).Value = _WkStrct_Scd._DtTm1
                        _SQLComnd.Parameters.Add("@_dt2", DbType.DateTime).Value = _WkStrct_Scd._DtTm2
                    Else
                        _SQLComnd.CommandText = "Select Count(1) From ScheData Where YMD=@_ymd And " & _
                                "Time1=@_time1 And Time2=@_time2 Limit 1"
                        _SQLComnd.Parameters.Clear()
                        _SQLComnd.Parameters.Add("@_ymd", DbType.Date).Value = _WkStrct_Scd._DtTm1.Date
                        ' Hour * 100 + Minute gives the same HHMM that the writers store: 09:05
                        ' gives 905, and an end at 00:00 is looked up as 2400.
                        _SQLComnd.Parameters.Add("@_time1", DbType.Int32).Value = _WkStrct_Scd._DtTm1.Hour * 100 + _WkStrct_Scd._DtTm1.Minute
                        If _WkStrct_Scd._DtTm2.Hour = 0 AndAlso _WkStrct_Scd._DtTm2.Minute = 0 Then
                            _SQLComnd.Parameters.Add("@_time2", DbType.Int32).Value = 2400
                        Else
                            _SQLComnd.Parameters.Add("@_time2", DbType.Int32).Value = _WkStrct_Scd._DtTm2.Hour * 100 + _WkStrct_Scd._DtTm2.Minute
                        End If
                    End If
                    _ChkCnt = CInt(_SQLComnd.ExecuteScalar())
                    _SQLCnct.Dispose()
                End Using
            End Using

            Return _ChkCnt
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return -1
    End Function

#End Region

#Region "メモデータ"

    '------------------------------------------------------------------------------------------------
    ' メモデータの読み込み
    '------------------------------------------------------------------------------------------------
    Public Sub _Read_Memo()
        ' Dispatches to the memo reader for the schema. An empty _DBStr also stops here, since
        ' neither reader checks it.
        Try
            If _DBVer = 0 OrElse _DBStr = "" Then Exit Sub

            If _DBVer > 5 Then
                _Read_Memo_New()
            Else
                _Read_Memo_Old()
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' メモデータの読み込み(旧版)
    '------------------------------------------------------------------------------------------------
    Public Sub _Read_Memo_Old()
        ' Loads the ScheData2 memos for _SelDate into the memo list box and into _Memo in the same
        ' order, skipping empty ones, so a list-box index is also an index into _Memo.
        Try
            Dim _Str As String

            _FormMemo._LB_Memo.Items.Clear()
            _Memo.Clear()
            _MemoCnt = 0
            '---- データ読み込み開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.CommandText = "Select *,ROWID From ScheData2" & _
                                " Where YMD = @_dt Order By RqsDt"
                    _SQLComnd.Parameters.Add("@_dt", DbType.Date).Value = _SelDate
                    Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader
                        Do While _RdSQL.Read
                            With _RdSQL
                                _Str = _ChgStr(.Item("Remark"))
                                If _Str <> "" Then
                                    _MemoCnt += 1
                                    ' Resetting the shared structure first stops values from the
                                    ' previous row, such as _RqsDt, from carrying over when this
                                    ' row's column is null.
                                    _WkStrct_Memo = Nothing
                                    _WkStrct_Memo._Memo = _Str
                                    _FormMemo._LB_Memo.Items.Add(_Str)
                                    _WkStrct_Memo._StartDt = _SelDate
                                    _WkStrct_Memo._EndDt = _SelDate
                                    ' ROWID is selected alongside * and serves as the memo's ID.
                                    _WkStrct_Memo._MemoID = _ChgInt(.Item("ROWID"))
                                    _WkStrct_Memo._MemoData = ""
                                    ' _MemoNo is the memo's running position among the non-empty
                                    ' memos, 1 for the first, not a stored value.
                                    _WkStrct_Memo._MemoNo = _MemoCnt
                                    If Not IsDBNull(.Item("RqsDt")) Then _WkStrct_Memo._RqsDt = CDate(.Item("RqsDt"))
                                    _Memo.Add(_WkStrct_Memo)
                                End If
                            End With
                        Loop
                    End Using
                    _SQLCnct.Dispose()
                End Using
                '---- データ読み込み終了
            End Using
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' メモデータの読み込み
    '------------------------------------------------------------------------------------------------
    Public Sub _Read_Memo_New()
        ' New schema: a memo appears on each day from its start date to its end date inclusive,
        ' ordered by start date and then number. The list box and _Memo are filled in the same
        ' order and both skip empty text.
        Try
            Dim _Str As String

            _FormMemo._LB_Memo.Items.Clear()
            _Memo.Clear()
            _MemoCnt = 0
            '---- データ読み込み開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.CommandText = "Select * From メモデータ Where " & _
                                "開始日 <= @_dt And 終了日 >= @_dt Order By 開始日," & _
                                            "メモNo"
                    _SQLComnd.Parameters.Add("@_dt", DbType.Date).Value = _SelDate
                    Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader
                        Do While _RdSQL.Read
                            With _RdSQL
                                _Str = _ChgStr(.Item("メモ"))
                                If _Str <> "" Then
                                    _MemoCnt += 1
                                    _WkStrct_Memo = Nothing
                                    _WkStrct_Memo._Memo = _Str
                                    _WkStrct_Memo._StartDt = CDate(.Item("開始日"))
                                    _WkStrct_Memo._EndDt = CDate(.Item("終了日"))
                                    ' Here _MemoNo is the stored number; together with the start
                                    ' and end dates it forms the key that _Upd_Memo and _Del_Memo
                                    ' use.
                                    _WkStrct_Memo._MemoNo = _ChgInt(.Item("メモNo"))
                                    _WkStrct_Memo._MemoData = _ChgStr(.Item("データ"))
                                    _WkStrct_Memo._MemoID = _ChgInt(.Item("ID"))
                                    ' The new memo table has no request time to read, so _RqsDt is
                                    ' set to _NullDate.
                                    _WkStrct_Memo._RqsDt = _NullDate
                                    _FormMemo._LB_Memo.Items.Add(_Str)
                                    _Memo.Add(_WkStrct_Memo)
                                End If
                            End With
                        Loop
                    End Using
                    _SQLCnct.Dispose()
                End Using
                '---- データ読み込み終了
            End Using
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' デフォルト＋最近使ったメモリストを作成
    '------------------------------------------------------------------------------------------------
    Public Sub _Used_Memo_List()
        ' Dispatches to the schema's builder of _UseMemoList.
        Try
            If _DBVer = 0 OrElse _DBStr = "" Then Exit Sub

            If _DBVer > 5 Then
                _Used_Memo_List_New()
            Else
                _Used_Memo_List_Old()
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' デフォルト＋最近使ったメモリストを作成
    '------------------------------------------------------------------------------------------------
    Public Sub _Used_Memo_List_Old()
        ' Builds _UseMemoList from the default memos, followed by the most frequent memo texts
        ' within 40 days either side of _SelDate. The defaults keep their order and any repeats. A
        ' frequent text already in the list is not added again.
        Try
            Dim _Dt1, _Dt2 As Date, _WK_Str As String, _Str() As String = {vbCrLf}

            _Dt1 = DateAdd(DateInterval.Day, -40, _SelDate)
            _Dt2 = DateAdd(DateInterval.Day, 40, _SelDate)
            _UseMemoList.Clear()
            For Each _WkStr As String In _DftMemoList
                If _WkStr = "" Then Continue For
                _UseMemoList.Add(_WkStr)
            Next
            '---- データ読み込み開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    ' At most 20 texts come back, most frequent first and ordered by the text
                    ' itself among equal counts. Texts that match a default are dropped, so fewer
                    ' than 20 may be added. For example, "買物" used 5 times and "病院" used twice
                    ' gives 買物 then 病院.
                    _SQLComnd.CommandText = "Select Remark,Count(*) As Cnt From ScheData2" & _
                                " Where YMD >= @_dt1 And YMD <= @_dt2 " & _
                                "Group By Remark Having Remark <> '' " & _
                                "Order By Count(*) Desc,Remark " & _
                                "Limit 20"
                    _SQLComnd.Parameters.Add("@_dt1", DbType.Date).Value = _Dt1
                    _SQLComnd.Parameters.Add("@_dt2", DbType.Date).Value = _Dt2
                    Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader
                        Do While _RdSQL.Read
                            With _RdSQL
                                _WK_Str = _ChgStr(.Item("Remark"))
                                If _WK_Str <> "" AndAlso Not _UseMemoList.Contains(_WK_Str) Then _UseMemoList.Add(_WK_Str)
                            End With
                        Loop
                    End Using
                    _SQLCnct.Dispose()
                End Using
                '---- データ読み込み終了
            End Using
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' デフォルト＋最近使ったメモリストを作成
    '------------------------------------------------------------------------------------------------
    Public Sub _Used_Memo_List_New()
        Try
            Dim _Dt1, _Dt2 As Date, _WK_Str As String, _Str() As String = {vbCrLf}

            ' The window is again 40 days each side, but here a memo counts when its span overlaps
            ' the window, not when a single date falls inside it.
            _Dt1 = DateAdd(DateInterval.Day, -40, _SelDate)
            _Dt2 = DateAdd(DateInterval.Day, 40, _SelDate)
            _UseMemoList.Clear()
            For Each _WkStr As String In _DftMemoList
                If _WkStr = "" Then Continue For
                _UseMemoList.Add(_WkStr)
            Next
            '---- データ読み込み開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    ' Texts are ranked by how often they occur, and at most 20 are returned.
                    _SQLComnd.CommandText = "Select メモ," & _
                        "Count(*) As Cnt From メモデータ Where " & _
                                "終了日 >= @_dt1 And 開始日 <= @_dt2 " & _
                                "Group By メモ Having メモ <> '' " & _
                                "Order By Count(*) Desc,開始日,メモNo" &
                                " Limit 20"
                    _SQLComnd.Parameters.Add("@_dt1", DbType.Date).Value = _Dt1
                    _SQLComnd.Parameters.Add("@_dt2", DbType.Date).Value = _Dt2
                    Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader
                        Do While _RdSQL.Read
                            With _RdSQL
                                _WK_Str = _ChgStr(.Item("メモ"))
                                If _WK_Str <> "" AndAlso Not _UseMemoList.Contains(_WK_Str) Then _UseMemoList.Add(_WK_Str)
                            End With
                        Loop
                    End Using
                    _SQLCnct.Dispose()
                End Using
                '---- データ読み込み終了
            End Using
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' メモの追加
    '------------------------------------------------------------------------------------------------
    Public Sub _Add_Memo(_YMD1 As Date, _YMD2 As Date, _MemoStr As String)
        ' Adds a memo. In the new schema it spans _YMD1 to _YMD2 and takes the next number for
        ' that exact pair of dates. In the old schema only _YMD1's date is stored, together with
        ' the request time.
        Try
            Dim _MemoNo As Integer

            If _DBVer = 0 Then Exit Sub
            '---- データ追加開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.Transaction = _SQLCnct.BeginTransaction
                    Try
                        If _DBVer > 5 Then
                            ' _Get_Max reads on its own connection, outside this transaction.
                            ' Numbers count per start-and-end pair: with 1 and 2 present the new
                            ' memo gets 3, and with none it gets 1.
                            _MemoNo = _Get_Max(_YMD1, _YMD2)
                            _SQLComnd.CommandText = "Insert Into メモデータ (" & _
                                    "開始日,終了日," & _
                                    "メモNo,メモ)" & _
                                    " Values(@_dt1,@_dt2,@_memono,@_memo)"
                            _SQLComnd.Parameters.Clear()
                            _SQLComnd.Parameters.Add("@_dt1", DbType.Date).Value = _YMD1
                            _SQLComnd.Parameters.Add("@_dt2", DbType.Date).Value = _YMD2
                            _SQLComnd.Parameters.Add("@_memono", DbType.Int32).Value = _MemoNo + 1
                            _SQLComnd.Parameters.Add("@_memo", DbType.String).Value = _MemoStr
                        Else
                            _SQLComnd.CommandText = "Insert Into ScheData2" & _
                                    " (YMD,Remark,RqsDt)" & _
                                    " Values(@_dt,@_memo,@_rqs)"
                            _SQLComnd.Parameters.Clear()
                            _SQLComnd.Parameters.Add("@_dt", DbType.Date).Value = _YMD1.Date
                            _SQLComnd.Parameters.Add("@_memo", DbType.String).Value = _MemoStr
                            ' The request time is now plus _RqOffsetTime minutes, whether or not
                            ' _RqOffset is on.
                            _SQLComnd.Parameters.Add("@_rqs", DbType.DateTime).Value = Now.AddMinutes(_RqOffsetTime)
                        End If
                        _SQLComnd.ExecuteNonQuery()
                        _SQLComnd.Transaction.Commit()
                    Catch ex As SQLiteException
                        ' A SQLite error is rolled back and not rethrown, so the reload and change
                        ' stamp below still run.
                        _SQLComnd.Transaction.Rollback()
                    End Try
                    _SQLCnct.Dispose()
                End Using
            End Using
            '---- データ追加終了
            _SplDTxtD = ""
            _SplDTxtV = ""
            ' Both schedules and memos are reloaded; with the special-day texts cleared, today's
            ' talk list is rebuilt without them.
            _Read_Scd(_SelDate)
            _Read_Memo()
            _Wrt_Dirty()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' メモの更新
    '------------------------------------------------------------------------------------------------
    Public Sub _Upd_Memo(_YMD1 As Date, _YMD2 As Date, _NewMemo As String, _MemoNo As Integer, _OldMemo As String)
        ' Replaces a memo's text. The new schema finds the memo by start date, end date and
        ' number. The old schema finds it by date and old text, so all memos with that text on
        ' that date change together.
        Try
            If _DBVer = 0 Then Exit Sub
            '---- データ更新開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.Transaction = _SQLCnct.BeginTransaction
                    Try
                        If _DBVer > 5 Then
                            _SQLComnd.CommandText = "Update メモデータ Set メモ" & _
                                    " = @_newmemo Where 開始日 = @_dt1 And " & _
                                    "終了日 = @_dt2 And メモNo = @_memono"
                            _SQLComnd.Parameters.Clear()
                            _SQLComnd.Parameters.Add("@_newmemo", DbType.String).Value = _NewMemo
                            _SQLComnd.Parameters.Add("@_dt1", DbType.Date).Value = _YMD1
                            _SQLComnd.Parameters.Add("@_dt2", DbType.Date).Value = _YMD2
                            _SQLComnd.Parameters.Add("@_memono", DbType.Int32).Value = _MemoNo
                        Else
                            _SQLComnd.CommandText = "Update ScheData2" & _
                                    " Set Remark = @_newmemo Where " & _
                                     "YMD = @_dt And Remark = @_old"
                            _SQLComnd.Parameters.Clear()
                            _SQLComnd.Parameters.Add("@_newmemo", DbType.String).Value = _NewMemo
                            _SQLComnd.Parameters.Add("@_dt", DbType.Date).Value = _YMD1
                            _SQLComnd.Parameters.Add("@_old", DbType.String).Value = _OldMemo
                        End If
                        _SQLComnd.ExecuteNonQuery()
                        _SQLComnd.Transaction.Commit()
                    Catch ex As SQLiteException
                        ' Errors are rolled back and swallowed, and the reload still follows.
                        _SQLComnd.Transaction.Rollback()
                    End Try
                    _SQLCnct.Dispose()
                End Using
                '---- データ更新終了
            End Using
            _SplDTxtD = ""
            _SplDTxtV = ""
            _Read_Scd(_SelDate)
            _Read_Memo()
            _Wrt_Dirty()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' メモの削除
    '------------------------------------------------------------------------------------------------
    Public Sub _Del_Memo(_Dt1 As Date, _Dt2 As Date, _MemoNo As Integer, _OldMemo As String)
        ' Deletes by the same keys as _Upd_Memo. In the old schema, each memo on that date with
        ' the same text is removed; in the new schema, the rows that match the start, end and
        ' number are removed.
        Try
            If _DBVer = 0 Then Exit Sub
            '---- データ削除開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.Transaction = _SQLCnct.BeginTransaction()
                    Try
                        If _DBVer > 5 Then
                            _SQLComnd.CommandText = "Delete From メモデータ Where " & _
                                        "開始日 = @_dt1 And 終了日 = @_dt2 And " & _
                                        "メモNo = @_memo"
                            _SQLComnd.Parameters.Clear()
                            _SQLComnd.Parameters.Add("@_dt1", DbType.Date).Value = _Dt1
                            _SQLComnd.Parameters.Add("@_dt2", DbType.Date).Value = _Dt2
                            _SQLComnd.Parameters.Add("@_memo", DbType.Int32).Value = _MemoNo
                        Else
                            _SQLComnd.CommandText = "Delete From ScheData2" & _
                                    " Where YMD=@_dt And Remark=@_memo"
                            _SQLComnd.Parameters.Clear()
                            _SQLComnd.Parameters.Add("@_dt", DbType.Date).Value = _Dt1.Date
                            _SQLComnd.Parameters.Add("@_memo", DbType.String).Value = _OldMemo
                        End If
                        _SQLComnd.ExecuteNonQuery()
                        _SQLComnd.Transaction.Commit()
                    Catch ex As SQLiteException
                        _SQLComnd.Transaction.Rollback()
                    End Try
                    _SQLCnct.Dispose()
                End Using
                '---- データ削除終了
            End Using
            _SplDTxtD = ""
            _SplDTxtV = ""
            _Read_Scd(_SelDate)
            _Read_Memo()
            _Wrt_Dirty()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' クライテリアで合致する行がある時の最大のメモNoを取得する
    '------------------------------------------------------------------------------------------------
    Public Function _Get_Max(_YMD1 As Date, _YMD2 As Date) As Integer
        ' Returns the highest メモNo among memos with exactly these start and end dates. It returns
        ' 0 when there are none, when there is no database, or on an error, and _Add_Memo turns 0
        ' into number 1.
        Try
            Dim _BfNo As Integer
            If _DBVer = 0 Then Return 0

            _BfNo = 0
            '---- データ取得開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.CommandText = "Select * From メモデータ Where " & _
                            "開始日 = @_dt1 And 終了日 = @_dt2 Order By " & _
                            "メモNo Desc Limit 1"
                    _SQLComnd.Parameters.Clear()
                    _SQLComnd.Parameters.Add("@_dt1", DbType.Date).Value = _YMD1.Date
                    _SQLComnd.Parameters.Add("@_dt2", DbType.Date).Value = _YMD2.Date
                    Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader
                        If _RdSQL.Read Then
                            ' A null メモNo makes this conversion throw, and the Catch turns that
                            ' into a result of 0.
                            _BfNo = CType(_RdSQL.Item("メモNo"), Integer)
                        End If
                    End Using
                    _SQLCnct.Dispose()
                End Using
            End Using

            Return _BfNo
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return 0
    End Function

#End Region

#Region "休日記念日テーブルの操作"

    '------------------------------------------------------------------------------------------------
    ' 休日マスターの読み込み
    '------------------------------------------------------------------------------------------------
    Public Sub _Read_HoliD_ByDB()
        ' Loads 休日マスター into _HolidayList, as yyyyMMdd integers, and into _HolidayNameList at
        ' matching indexes. It also fills the option text box for the chosen year and adds holiday
        ' names for _SelDate and for today to the special-day texts.
        Try
            Dim _WkYMD As Integer, _WkDt As Date, _Vla As String

            ' Below version 7, the lists keep whatever they held before.
            If _DBVer < 7 Then Exit Sub

            _HolidayList.Clear()
            _HolidayNameList.Clear()
            _FormOpt._TB_HoliD.Clear()

            '---- データ読み込み開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.CommandText = "Select * From 休日マスター Order By 日付"
                    Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader
                        Do While _RdSQL.Read
                            With _RdSQL
                                _WkDt = CDate(.Item("日付"))
                                _WkYMD = CInt(_WkDt.ToString("yyyyMMdd"))
                                _Vla = _ChgStr(.Item("名称"))
                                If _Vla <> "" Then
                                    ' The year box filters only the text shown: "0" lists every
                                    ' year and any other number lists that year, while the lists
                                    ' receive each date. Non-numeric text in the box throws and
                                    ' stops the load.
                                    If _FormOpt._TB_HolidayYear.Text = "0" OrElse
                                        _WkDt.Year = CInt(_FormOpt._TB_HolidayYear.Text) Then
                                        ' The text box line takes the layout that
                                        ' _Write_HoliD_ToDB reads back.
                                        _FormOpt._TB_HoliD.Text = _FormOpt._TB_HoliD.Text &
                                                        _WkDt.ToString("yyyy/MM/dd") & " " & _Vla & vbCrLf
                                    End If
                                End If
                                ' The first row for a date supplies its name; later rows for the
                                ' same date appear only in the text box.
                                If Not _HolidayList.Contains(_WkYMD) Then
                                    _HolidayList.Add(_WkYMD)
                                    _GK = _Get_Kana(_Vla)
                                    ' A name, empty or not, goes with every date: _Read_Month
                                    ' reads the two lists by the same index.
                                    _HolidayNameList.Add(_GK(0))
                                    ' For the selected date, _SplDTxtD gets "○ " plus the name;
                                    ' for today, the spoken _SplDTxtV gets the reading plus "、".
                                    ' Neither text is cleared here, so text from a previous call
                                    ' or from _Read_SpecialD_ByDB accumulates until a write method
                                    ' clears both.
                                    If _GK(0) <> "" Then
                                        If _WkDt = _SelDate Then _SplDTxtD = _SplDTxtD & "○ " & _GK(0) & vbCrLf
                                    End If
                                    If _GK(1) <> "" AndAlso _WkDt = Today Then _
                                        _SplDTxtV = _SplDTxtV & _GK(1) & "、"
                                End If
                            End With
                        Loop
                    End Using
                End Using
                '---- データ読み込み終了
            End Using
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' 休日マスターの書込み
    '   オプションで設定された年度の書出し
    '------------------------------------------------------------------------------------------------
    Public Sub _Write_HoliD_ToDB()
        ' Saves the holiday text box back to 休日マスター. It removes the chosen year, or everything for
        ' "0", and inserts one row per line, each statement on its own connection without a
        ' transaction.
        Try
            Dim _WkDt As Date, _WkNm As String, _HoliD As String

            If _DBVer < 7 Then Exit Sub

            '---- 年度指定のデータを削除（全削除も可能）
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    ' Year "0" empties the table. Any other value N removes N/01/01 through
                    ' N/12/31. A year that is not a number makes DateValue throw before anything
                    ' is deleted.
                    If _FormOpt._TB_HolidayYear.Text = "0" Then
                        _SQLComnd.CommandText = "Delete From 休日マスター"
                    Else
                        _SQLComnd.CommandText = "Delete From 休日マスター Where 日付" &
                                        " >= @_dt1 And 日付 <= @_dt2"
                        _SQLComnd.Parameters.Add("@_dt1", DbType.Date).Value = _
                                        DateValue(Trim(_FormOpt._TB_HolidayYear.Text) & "/01/01")
                        _SQLComnd.Parameters.Add("@_dt2", DbType.Date).Value = _
                                        DateValue(Trim(_FormOpt._TB_HolidayYear.Text) & "/12/31")
                    End If
                    _SQLComnd.ExecuteNonQuery()
                    _SQLCnct.Dispose()
                End Using
                '---- データ削除終了
            End Using
            ' An empty box leaves the rows deleted and returns before _Wrt_Dirty, so no change
            ' time is stamped.
            If Trim(_FormOpt._TB_HoliD.Text) = "" Then Exit Sub

            For Each _HoliD In _FormOpt._TB_HoliD.Lines
                If Trim(_HoliD).Contains(" ") Then
                    ' Each line needs a yyyy/MM/dd date in its first 10 characters and the name
                    ' from character 11 on, the form the reader puts in the box. A line without a
                    ' space, such as a date alone, is skipped. An unparsable line throws, the
                    ' earlier deletion stays, and the remaining lines are not written.
                    _WkDt = DateValue(_HoliD.Substring(0, 10))
                    _WkNm = Trim(_HoliD.Substring(11))

                    '---- データ書き込み開始
                    Using _SQLCnct As New SQLiteConnection(_DBStr)
                        Using _SQLComnd As New SQLiteCommand()
                            _SQLCnct.Open()
                            _SQLComnd.Connection = _SQLCnct
                            _SQLComnd.CommandText = "Insert Into 休日マスター (" &
                                        "日付,名称)" & _
                                        " Values(@_dt,@_name)"
                            _SQLComnd.Parameters.Clear()
                            _SQLComnd.Parameters.Add("@_dt", DbType.Date).Value = _WkDt
                            _SQLComnd.Parameters.Add("@_name", DbType.String).Value = _WkNm
                            _SQLComnd.ExecuteNonQuery()
                            _SQLCnct.Dispose()
                        End Using
                        '---- データ書き込み終了
                    End Using
                End If
            Next

            ' Stamps the change time once all lines are written.
            _Wrt_Dirty()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' 記念日マスターの読み込み
    '------------------------------------------------------------------------------------------------
    Public Sub _Read_SpecialD_ByDB()
        ' Loads 記念日マスター, keyed by month and day as an MMdd integer, into _SpecialDayList and
        ' _SpecialDayNameList. It writes every row to the option text box and adds the entries
        ' matching _SelDate's month and day to the special-day texts.
        Try
            Dim _YMD As Integer, _Name As String, _Read As String

            If _DBVer < 7 Then Exit Sub

            _SpecialDayList.Clear()
            _SpecialDayNameList.Clear()
            _FormOpt._TB_SplD.Clear()

            '---- データ読み込み開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.CommandText = "Select * From 記念日マスター Order By 日付"
                    Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader
                        Do While _RdSQL.Read
                            With _RdSQL
                                ' 日付 holds MMdd, for example 315 for 3/15, which ToString("00/00")
                                ' shows as "03/15".
                                _YMD = _ChgInt(.Item("日付"))
                                _Name = _ChgStr(.Item("名称"))
                                _Read = _ChgStr(.Item("読み"))
                                ' The text box line is "MM/dd name|reading", or "MM/dd name" when
                                ' there is no reading; _Write_SpecialD_ToDB splits this layout
                                ' again.
                                If _Read <> "" Then
                                    _FormOpt._TB_SplD.Text = _FormOpt._TB_SplD.Text &
                                            _YMD.ToString("00/00") & " " & _Name & "|" & _Read & vbCrLf
                                Else
                                    _FormOpt._TB_SplD.Text = _FormOpt._TB_SplD.Text &
                                            _YMD.ToString("00/00") & " " & _Name & vbCrLf
                                End If
                                ' The date and the name are tested separately, not as a pair.
                                ' After (315, "A") and (401, "B"), a row (315, "B") is skipped,
                                ' because both of its values already appear.
                                If Not (_SpecialDayList.Contains(_YMD) AndAlso _SpecialDayNameList.Contains(_Name)) Then
                                    _SpecialDayList.Add(_YMD)
                                    _SpecialDayNameList.Add(_Name)
                                    ' Compared with _SelDate's MMdd. The display text gets "○ "
                                    ' and the name, and the spoken text gets the reading and "、"
                                    ' only when a reading exists.
                                    If _YMD = CInt(_SelDate.ToString("MMdd")) Then
                                        _SplDTxtD = _SplDTxtD & "○ " & _Name & vbCrLf
                                        If _Read <> "" Then _SplDTxtV = _SplDTxtV & _Read & "、"
                                    End If
                                End If
                            End With
                        Loop
                    End Using
                End Using
                '---- データ読み込み終了
            End Using
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' 記念日マスターの書込み
    '   全データを消してから再書込み
    '------------------------------------------------------------------------------------------------
    Public Sub _Write_SpecialD_ToDB()
        ' Saves the special-day text box. It deletes all rows first, then inserts one row per
        ' non-blank line, each on its own connection and outside any transaction.
        Try
            Dim _YMD As Integer, _NameRead As String, _Name As String, _Read As String, _Vla() As String

            If _DBVer < 7 Then Exit Sub

            '---- データ削除開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.CommandText = "Delete From 記念日マスター"
                    _SQLComnd.ExecuteNonQuery()
                    _SQLCnct.Dispose()
                End Using
                '---- データ削除終了
            End Using
            ' A blank box leaves the table empty and returns without stamping the change time.
            If Trim(_FormOpt._TB_SplD.Text) = "" Then Exit Sub

            For Each _NameRead In _FormOpt._TB_SplD.Lines
                If Trim(_NameRead) <> "" Then
                    ' The first five characters, "MM/dd", lose their slash and become the key, so
                    ' "03/15" gives 315. The name starts at the seventh character. A line shorter
                    ' than six characters throws, and the lines after it are not written, although
                    ' the deletion has already happened.
                    _YMD = CInt(_NameRead.Substring(0, 5).Replace("/", ""))
                    _Name = Trim(_NameRead.Substring(6))
                    ' Text after the first "|" is the reading, and anything after a second "|" is
                    ' dropped. The part before it is not trimmed, so "A |B" stores the name "A "
                    ' with its trailing space.
                    If _Name.Contains("|") Then
                        _Vla = _Name.Split("|"c)
                        _Name = _Vla(0)
                        _Read = _Vla(1)
                    Else
                        _Read = ""
                    End If

                    '---- データ書き込み開始
                    Using _SQLCnct As New SQLiteConnection(_DBStr)
                        Using _SQLComnd As New SQLiteCommand()
                            _SQLCnct.Open()
                            _SQLComnd.Connection = _SQLCnct
                            _SQLComnd.CommandText = "Insert Into 記念日マスター (" &
                                        "日付,名称,読み)" & _
                                        " Values(@_dt,@_name,@_read)"
                            _SQLComnd.Parameters.Clear()
                            _SQLComnd.Parameters.Add("@_dt", DbType.Int32).Value = _YMD
                            _SQLComnd.Parameters.Add("@_name", DbType.String).Value = _Name
                            _SQLComnd.Parameters.Add("@_read", DbType.String).Value = _Read
                            _SQLComnd.ExecuteNonQuery()
                            _SQLCnct.Dispose()
                        End Using
                        '---- データ書き込み終了
                    End Using
                End If
            Next

            _Wrt_Dirty()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "タスクテーブルの操作"

    '------------------------------------------------------------------------------------------------
    ' タスクマスターの読み込み
    '------------------------------------------------------------------------------------------------
    Public Sub _Read_TaskDB()
        ' Loads 固定タスク into _TaskSetList in タスクNo order. It turns the comma-separated weekday,
        ' week-number and day lists into integer lists and marks tasks whose time has already
        ' passed today as done.
        Try
            Dim _Arr() As String, _WkStr1 As String, _I, _J, _K As Integer

            If _DBVer < 7 Then Exit Sub

            _TaskSetList.Clear()
            '---- データ読み込み開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.CommandText = "Select * From 固定タスク" &
                            " Order By タスクNo"
                    Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader
                        Do While _RdSQL.Read
                            With _RdSQL
                                ' Resetting the shared structure keeps flags from the previous row
                                ' out of this one. Each list field also gets a new List below, so
                                ' rows do not share lists.
                                _WkTaskSet = Nothing
                                _WkTaskSet._Name = _ChgStr(.Item("タスク名"))
                                _WkTaskSet._ST = _ChgInt(.Item("時間"))
                                _WkTaskSet._Act = _ChgInt(.Item("動作"))
                                _WkTaskSet._ActData = _ChgStr(.Item("動作データ"))
                                ' A conversion to Boolean throws on a null column, which ends the
                                ' load with only the tasks read so far.
                                _WkTaskSet._EnbHoliDay = CType(.Item("休日"), Boolean)
                                _WkTaskSet._EnbWeekDay = CType(.Item("平日"), Boolean)
                                _WkTaskSet._EnbLastDay = CType(.Item("月末"), Boolean)
                                _WkTaskSet._EnbDoW = CType(.Item("曜日"), Boolean)
                                _WkTaskSet._EnbDays = CType(.Item("日付"), Boolean)
                                _WkTaskSet._Enable = CType(.Item("有効"), Boolean)
                                _WkTaskSet._Enb1stWeekDay = False

                                _WkTaskSet._Done = False
                                ' 時間 loses its last two digits and is compared with the clock as
                                ' HHmm. 93000 becomes 930, which is done at 10:15 (1015) but not
                                ' at 09:30 (930). Unlike _Read_Scd, no _RqOffset shift is applied
                                ' here.
                                If _WkTaskSet._ST \ 100 < CInt(Now.ToString("HHmm")) Then _WkTaskSet._Done = True
                                _WkTaskSet._DoW = New List(Of Integer)
                                ' "1,3,5" becomes [1, 3, 5] with repeats dropped, and an entry
                                ' that is not a number throws. Only this column is trimmed before
                                ' splitting.
                                _WkStr1 = Trim(_ChgStr(.Item("曜日データ")))
                                If _WkStr1 <> "" Then
                                    _Arr = _WkStr1.Split(","c)
                                    For _I = 0 To _Arr.Length - 1
                                        If Not _WkTaskSet._DoW.Contains(CInt(_Arr(_I))) Then
                                            _WkTaskSet._DoW.Add(CInt(_Arr(_I)))
                                        End If
                                    Next
                                End If
                                ' _Enb1stWeekDay is not stored. It is derived here when both the
                                ' weekday and day-of-week flags are on and no weekdays are listed.
                                If _WkTaskSet._EnbWeekDay AndAlso _WkTaskSet._EnbDoW AndAlso
                                        _WkTaskSet._DoW.Count = 0 Then _WkTaskSet._Enb1stWeekDay = True

                                _WkTaskSet._DoW_WeekNum = New List(Of Integer)
                                _WkStr1 = _ChgStr(.Item("週次データ"))
                                If _WkStr1 <> "" Then
                                    _Arr = _WkStr1.Split(","c)
                                    For _J = 0 To _Arr.Length - 1
                                        If Not _WkTaskSet._DoW_WeekNum.Contains(CInt(_Arr(_J))) Then
                                            _WkTaskSet._DoW_WeekNum.Add(CInt(_Arr(_J)))
                                        End If
                                    Next
                                End If

                                _WkTaskSet._Days = New List(Of Integer)
                                _WkStr1 = _ChgStr(.Item("日付データ"))
                                If _WkStr1 <> "" Then
                                    _Arr = _WkStr1.Split(","c)
                                    For _K = 0 To _Arr.Length - 1
                                        If Not _WkTaskSet._Days.Contains(CInt(_Arr(_K))) Then
                                            _WkTaskSet._Days.Add(CInt(_Arr(_K)))
                                        End If
                                    Next
                                End If

                                _TaskSetList.Add(_WkTaskSet)
                            End With
                        Loop
                    End Using
                End Using
                '---- データ読み込み終了
            End Using
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' タスクマスターの書込み
    '   全削除後、再書き込み
    '------------------------------------------------------------------------------------------------
    Public Sub _Write_TaskDB()
        ' Saves _TaskSetList. It deletes all rows of 固定タスク, then inserts one row per task on its
        ' own connection without a transaction, so a failure partway leaves only the earlier tasks
        ' stored.
        Try
            Dim _I, _J, _K, _L As Integer, _Str As String

            If _DBVer < 7 Then Exit Sub

            '---- データ削除開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.CommandText = "Delete From 固定タスク"
                    _SQLComnd.ExecuteNonQuery()
                    _SQLCnct.Dispose()
                End Using
                '---- データ削除終了
            End Using
            ' An empty list leaves the table empty and skips the change stamp.
            If _TaskSetList.Count = 0 Then Exit Sub

            For _I = 0 To _TaskSetList.Count - 1
                _WkTaskSet = _TaskSetList.Item(_I)

                '---- データ書込み開始
                Using _SQLCnct As New SQLiteConnection(_DBStr)
                    Using _SQLComnd As New SQLiteCommand()
                        _SQLCnct.Open()
                        _SQLComnd.Connection = _SQLCnct
                        _SQLComnd.CommandText = "Insert Into 固定タスク (" &
                                    "タスクNo,タスク名,時間," &
                                    "動作,動作データ," &
                                    "休日,平日,月末,曜日," &
                                    "曜日データ,週次データ," &
                                    "日付,日付データ,有効)" &
                                    " Values(@_no,@_name,@_time,@_act,@_actdata,@_holi,@_nholi,@_last,@_dow,@_dowdata,@_wknmdata," &
                                    "@_day,@_daydata,@_enb)"
                        _SQLComnd.Parameters.Clear()
                        ' タスクNo is rewritten as the list position from 0, which renumbers the
                        ' tasks on each save. The reader orders by this number, so the list order
                        ' survives a round trip.
                        _SQLComnd.Parameters.Add("@_no", DbType.Int32).Value = _I
                        _SQLComnd.Parameters.Add("@_name", DbType.String).Value = _WkTaskSet._Name
                        _SQLComnd.Parameters.Add("@_time", DbType.Int32).Value = _WkTaskSet._ST
                        _SQLComnd.Parameters.Add("@_act", DbType.Int32).Value = _WkTaskSet._Act
                        _SQLComnd.Parameters.Add("@_actdata", DbType.String).Value = _WkTaskSet._ActData
                        _SQLComnd.Parameters.Add("@_holi", DbType.Boolean).Value = _WkTaskSet._EnbHoliDay
                        _SQLComnd.Parameters.Add("@_nholi", DbType.Boolean).Value = _WkTaskSet._EnbWeekDay
                        _SQLComnd.Parameters.Add("@_last", DbType.Boolean).Value = _WkTaskSet._EnbLastDay
                        _SQLComnd.Parameters.Add("@_dow", DbType.Boolean).Value = _WkTaskSet._EnbDoW
                        _SQLComnd.Parameters.Add("@_day", DbType.Boolean).Value = _WkTaskSet._EnbDays
                        _SQLComnd.Parameters.Add("@_enb", DbType.Boolean).Value = _WkTaskSet._Enable

                        ' Joins the values with commas and drops the trailing comma: [1, 3, 5]
                        ' gives "1,3,5", and Nothing or an empty list gives "". This is the form
                        ' _Read_TaskDB splits, and the other two lists are joined the same way.
                        _Str = ""
                        If _WkTaskSet._DoW IsNot Nothing AndAlso _WkTaskSet._DoW.Count > 0 Then
                            For _J = 0 To _WkTaskSet._DoW.Count - 1
                                _Str = _Str & _WkTaskSet._DoW.Item(_J).ToString & ","
                            Next
                            _Str = _Str.Substring(0, _Str.Length - 1)
                        End If
                        _SQLComnd.Parameters.Add("@_dowdata", DbType.String).Value = _Str

                        _Str = ""
                        If _WkTaskSet._DoW_WeekNum IsNot Nothing AndAlso _WkTaskSet._DoW_WeekNum.Count > 0 Then
                            For _K = 0 To _WkTaskSet._DoW_WeekNum.Count - 1
                                _Str = _Str & _WkTaskSet._DoW_WeekNum.Item(_K).ToString & ","
                            Next
                            _Str = _Str.Substring(0, _Str.Length - 1)
                        End If
                        _SQLComnd.Parameters.Add("@_wknmdata", DbType.String).Value = _Str

                        _Str = ""
                        If _WkTaskSet._Days IsNot Nothing AndAlso _WkTaskSet._Days.Count > 0 Then
                            For _L = 0 To _WkTaskSet._Days.Count - 1
                                _Str = _Str & _WkTaskSet._Days.Item(_L).ToString & ","
                            Next
                            _Str = _Str.Substring(0, _Str.Length - 1)
                        End If
                        _SQLComnd.Parameters.Add("@_daydata", DbType.String).Value = _Str
                        _SQLComnd.ExecuteNonQuery()
                        _SQLCnct.Dispose()
                    End Using
                    '-- データ書込み終了
                End Using
            Next

            _Wrt_Dirty()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "デフォルトメモの操作"

    ' 0.0.28～・・・DefaultMemo.txtがあればDBに書き込み＋BackUpへ
    '	            DefaultMemo.txtがなくDB作成日が0.0.28以降であれば、DBから読込み

    Public Sub _Make_DftMemo()
        ' Fills _DftMemoList from DefaultMemo.txt in _MyPath when that file exists; otherwise, in
        ' version 7 and up, it reads the list from the database. In version 7 and up, a file that
        ' is found is written into the database and then moved to the BackUp folder under a
        ' timestamped name, so later calls read the database instead.
        Try
            Dim _StrLine, _WK_Str As String

            _WK_Str = ""
            _DftMemoList.Clear()
            ' The file is read with code page 932, and only non-blank lines are kept, trimmed.
            If System.IO.File.Exists(_MyPath & "\" & "DefaultMemo.txt") Then
                '---- 既存デフォルトメモファイル読込み
                ' StreamReaderの生成
                Using _SR As New System.IO.StreamReader(_MyPath & "\" & "DefaultMemo.txt", System.Text.Encoding.GetEncoding(932))
                    Do While _SR.Peek() >= 0
                        ' 読み込みできる文字がなくなるまで繰り返す
                        _StrLine = Trim(_SR.ReadLine())
                        ' ファイルを 1 行ずつ読み込む
                        If _StrLine <> "" Then _DftMemoList.Add(_StrLine)
                    Loop
                End Using
                ' Below version 7, the file stays in place and is read again on the next call. If
                ' the move fails, for example because BackUp does not exist, the database already
                ' holds the memos and the file is written to it again on the next call.
                If _DBVer >= 7 Then
                    '---- DB内が0.0.28以降であればDBへ書込み
                    _Write_DftMemo()
                    '----DefaultMemo.txtをBackUpへ
                    System.IO.File.Move(_MyPath & "\" & "DefaultMemo.txt", _MyPath & "\" & "BackUp\" &
                                        "DefaultMemo_" & Now.ToString("yyMMdd_HHmmss") & ".txt")
                End If
            ElseIf _DBVer >= 7 Then
                '---- データベースから読込み
                _Read_DftMemo()
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' デフォルトメモデータの読み込み
    '------------------------------------------------------------------------------------------------
    Public Sub _Read_DftMemo()
        Try
            ' Reloads _DftMemoList in ID order. Rows with empty text are kept here, although
            ' _Write_DftMemo writes none.
            If _DBVer < 7 OrElse _DBStr = "" Then Exit Sub

            _DftMemoList.Clear()
            '---- データ読み込み開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.CommandText = "Select * From デフォルトメモ" &
                        " Order By ID"
                    Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader
                        Do While _RdSQL.Read
                            With _RdSQL
                                _DftMemoList.Add(_ChgStr(.Item("メモ")))
                            End With
                        Loop
                    End Using
                End Using
                '---- データ読み込み終了
            End Using
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' デフォルトメモデータの書込み
    '   全削除後、再書き込み
    '------------------------------------------------------------------------------------------------
    Public Sub _Write_DftMemo()
        Try
            If _DBVer < 7 OrElse _DBStr = "" Then Exit Sub
            '---- データ削除開始
            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    ' All rows are deleted before the list is written back, so an empty list
                    ' leaves the table empty.
                    _SQLComnd.CommandText = "Delete From デフォルトメモ"
                    _SQLComnd.ExecuteNonQuery()
                    _SQLCnct.Dispose()
                End Using
            End Using
            '---- データ削除終了
            If _DftMemoList.Count = 0 Then Exit Sub

            ' Blank entries are skipped and the rest are stored trimmed, each on its own
            ' connection.
            For Each _DftMemoDt As String In _DftMemoList
                If Trim(_DftMemoDt) = "" Then Continue For
                '---- データ書込み開始
                Using _SQLCnct As New SQLiteConnection(_DBStr)
                    Using _SQLComnd As New SQLiteCommand()
                        _SQLCnct.Open()
                        _SQLComnd.Connection = _SQLCnct
                        _SQLComnd.CommandText = "Insert Into デフォルトメモ (" &
                                    "メモ)" & " Values(@_memo)"
                        _SQLComnd.Parameters.Clear()
                        _SQLComnd.Parameters.Add("@_memo", DbType.String).Value = Trim(_DftMemoDt)
                        _SQLComnd.ExecuteNonQuery()
                        _SQLCnct.Dispose()
                    End Using
                End Using
                '-- データ書込み終了
            Next
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "IsDirtyの操作"

    '------------------------------------------------------------------------------------------------
    ' 定時実行用メモリ上データを作成する
    '------------------------------------------------------------------------------------------------
    Public Sub _Chk_Dirty()
        ' Sets _IsDirty when the change stamp in row 99 of 動作マスター is newer than the last check,
        ' and then moves _DtyChkTim to now. The row is created with the current time when it is
        ' missing. _IsDirty is cleared first, so it stays False below version 7 or on any error.
        Try
            Dim _RecCnt As Integer, _Vla As String, _WK_DT As Date

            _IsDirty = False
            If _DBVer < 7 Then Exit Sub
            _RecCnt = -1

            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.CommandText = "Select Count(*) From 動作マスター Where " &
                                            "動作No=99"
                    _RecCnt = CInt(_SQLComnd.ExecuteScalar())
                    _SQLCnct.Dispose()
                End Using
            End Using
            ' A new row records the current time, so the first check after creating it reports a
            ' change whenever _DtyChkTim is earlier.
            If _RecCnt <= 0 Then
                Using _SQLCnct As New SQLiteConnection(_DBStr)
                    Using _SQLComnd As New SQLiteCommand()
                        _SQLCnct.Open()
                        _SQLComnd.Connection = _SQLCnct
                        _SQLComnd.CommandText = "Insert Into 動作マスター (" & _
                                "動作No,動作名称) Values(@_no,@_dttm)"
                        _SQLComnd.Parameters.Clear()
                        _SQLComnd.Parameters.Add("@_no", DbType.Int32).Value = 99
                        _SQLComnd.Parameters.Add("@_dttm", DbType.String).Value = _
                                Now.ToString("yyyy/MM/dd HH:mm:ss")
                        _SQLComnd.ExecuteNonQuery()
                        _SQLCnct.Dispose()
                    End Using
                End Using
            End If

            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.CommandText = "Select * From 動作マスター Where " &
                                            "動作No = 99"
                    Using _RdSQL As SQLiteDataReader = _SQLComnd.ExecuteReader
                        ' The row should exist after the insert above. If there is no row, reading
                        ' the column throws and the Catch logs it.
                        _RdSQL.Read()
                        _Vla = _ChgStr(_RdSQL.Item("動作名称"))
                        ' The stamp text, "yyyy/MM/dd HH:mm:ss" as _Wrt_Dirty writes it, is taken
                        ' apart by position: characters 0–9 are the date, 11–12 the hour, 14–15
                        ' the minute and 17–18 the second.
                        If IsDate(_Vla) Then
                            _WK_DT = DateValue(_Vla.Substring(0, 10))
                            _WK_DT = _WK_DT.AddHours(CInt(_Vla.Substring(11, 2)))
                            _WK_DT = _WK_DT.AddMinutes(CInt(_Vla.Substring(14, 2)))
                            _WK_DT = _WK_DT.AddSeconds(CInt(_Vla.Substring(17, 2)))
                            ' With the last check at 10:00:00 and a stamp of 10:00:05, the result
                            ' is True and the check time moves to now; the same stamp on the next
                            ' call gives False. A stamp written by this program's own _Wrt_Dirty
                            ' also reports True once, because _Wrt_Dirty does not move _DtyChkTim.
                            If _WK_DT > _DtyChkTim Then
                                _IsDirty = True
                                _DtyChkTim = Now
                            End If
                        End If
                    End Using
                    _SQLCnct.Dispose()
                End Using
            End Using
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------------------------
    ' 動作マスターにIsDirtyデータの時刻を書き込む
    '------------------------------------------------------------------------------------------------
    Public Sub _Wrt_Dirty()
        ' Writes the current time into row 99 of 動作マスター. While that row does not exist the Update
        ' changes nothing; _Chk_Dirty creates the row when it finds it missing.
        Try
            If _DBVer < 7 Then Exit Sub

            Using _SQLCnct As New SQLiteConnection(_DBStr)
                Using _SQLComnd As New SQLiteCommand()
                    _SQLCnct.Open()
                    _SQLComnd.Connection = _SQLCnct
                    _SQLComnd.CommandText = "Update 動作マスター" &
                                " Set 動作名称 = @_dttm Where 動作No = 99"
                    _SQLComnd.Parameters.Clear()
                    _SQLComnd.Parameters.Add("@_dttm", DbType.String).Value = _
                            Now.ToString("yyyy/MM/dd HH:mm:ss")
                    _SQLComnd.ExecuteNonQuery()
                    _SQLCnct.Dispose()
                End Using
            End Using
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

End Class
