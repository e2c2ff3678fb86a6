' Loads holiday, special-day, readme, task and interval settings from text files under _MyPath
' into shared module lists and option-form controls, and writes tasks back out. For holidays,
' special days and tasks, a text file that is present is parsed first; when _DBVer is 7 or more,
' its contents are then pushed into _DB and the file is moved into the BackUp folder with a
' timestamp, so later runs read from _DB instead. Task and interval files share a section format:
' a "[Set" header starts a working set held in _WkTaskSet or _WkIntvSet, key=value lines fill it,
' and "[End of Set" appends it to the list. _Read_Task reads the same keys that _Write_Task
' writes, and it lowercases them, so the writer's capitalization does not matter. Each method
' passes its errors to _LogOut instead of rethrowing them.
Partial Public Module Module1

    'DB
    Public _DBVer As Integer
    ''' <summary>
    ''' Used only when _DBVer is 7 or more; below that, tasks are kept only in the text file.
    ''' </summary>
    Public _DB As ClassDB

    '休日予定リスト
    Public _HolidayList As List(Of Integer)
    Public _HolidayNameList As List(Of String)

    '特別な日リスト
    Public _SpecialDayList As List(Of Integer)
    Public _SpecialDayNameList As List(Of String)

    '特別な日のマウスオーバーツールヒント表示用
    Public _SplDTxtD As String
    ''' <summary>
    ''' Collects the second element returned by _Get_Kana for today's entries, each followed by "、";
    ''' both texts are reset at the start of _Read_Holid.
    ''' </summary>
    Public _SplDTxtV As String

    'スケジュールプロセスが実行中かどうかを表す
    Public _ScdAct As Boolean

    'パス
    Public _MyPath As String


    Public _FormOpt As FormOpt

    Public _GK() As String

    'インターバルセット処理
    Public _IntvSetList As List(Of _IntvSet) 'インターバルセットリスト
    ''' <summary>
    ''' Holds the set being filled between a "[Set" header and its "[End of Set" line.
    ''' </summary>
    Public _WkIntvSet As _IntvSet

    'キータスク処理
    Public _TaskSetList As List(Of _TaskSet) 'タスクセットリスト
    ''' <summary>
    ''' Also serves as the loop variable in _Write_Task, so after a write it refers to the last set
    ''' written.
    ''' </summary>
    Public _WkTaskSet As _TaskSet

    ''' <summary>
    ''' Each of the three blocks clears its own lists and text box first, so calling this again
    ''' replaces the data instead of adding to it. An exception, for example from a date that CInt
    ''' or DateValue cannot convert, stops all remaining lines and blocks and is only logged.
    ''' </summary>
    Public Sub _Read_Holid()

        Dim laMd As Date
        Dim laMdi As Integer
        Dim laYmdi As Integer
        Dim laLin As String
        Dim laD As String
        Dim laNm As String

        Try


            _HolidayList.Clear()
            _HolidayNameList.Clear()
            _FormOpt._TB_HoliD.Clear()

            ' These two texts are only appended to by the holiday and special-day loops below.
            _SplDTxtD = ""
            _SplDTxtV = ""

            ' A file that is present is imported (parsed, then written to the DB and archived);
            ' when it is absent, the DB is taken as the source.
            If System.IO.File.Exists(_MyPath & "\Holiday.txt") Then

                ' All of these files are read and written with code page 932.
                Using laSR As New System.IO.StreamReader(_MyPath & "\Holiday.txt", System.Text.Encoding.GetEncoding(932))
                    Do While laSR.Peek() >= 0
                        ' Every line, including blank and rejected ones, goes into the text box
                        ' before validation, so the box shows the file as it was written.
                        laLin = Trim(laSR.ReadLine)

                        '追加テキスト作成
                        _FormOpt._TB_HoliD.Text += laLin & vbCrLf

                        If laLin = "" Then
                            Continue Do
                        End If

                        ' Each non-empty line must hold a space between the date and the name.
                        ' A line without one is skipped.
                        If laLin.IndexOf(" ") = -1 Then
                            Continue Do
                        End If
                        ' The split is at the first space: in "yyyy/MM/dd Some name", the date
                        ' part is the ten characters before the space and everything after it is
                        ' the name, which may contain more spaces.
                        laD = Trim(laLin.Substring(0, laLin.IndexOf(" ")))
                        laNm = Trim(laLin.Substring(laLin.IndexOf(" ") + 1))

                        '不正な形式、または日付のない行はスキップ
                        If laD <> "" AndAlso laD.Length = 10 Then
                        Else
                            Continue Do
                        End If

                        'スラッシュを除去し日付に変換
                        laYmdi = CInt(laD.Replace("/", ""))
                        ' The only check on the date part was its length, so a ten-character date
                        ' that is not in yyyy/MM/dd form throws here or in CInt above and ends the
                        ' read. yyyy/MM/dd gives the eight-digit key yyyyMMdd.
                        laMd = DateValue(laD)

                        '追加テキスト作成

                        If _HolidayList.Contains(laYmdi) = False Then
                            ' When a date repeats, only the first line's name is kept; the later
                            ' lines appear in the text box but not in the lists.
                            _HolidayList.Add(laYmdi)

                            _GK = _Get_Kana(laNm)

                            ' A name, empty or not, goes with every date, so _HolidayNameList
                            ' lines up with _HolidayList by index.
                            _HolidayNameList.Add(_GK(0))
                            If _GK(0) <> "" Then

                                ' Only a holiday that falls on today adds to the tooltip text.
                                If laMd = Today Then
                                    _SplDTxtD &= "○ " & _GK(0) & vbCrLf
                                End If
                            End If

                            If _GK(1) <> "" AndAlso laMd = Today Then
                                _SplDTxtV &= _GK(1) & "、"

                            End If

                        End If

                    Loop
                End Using

                'テキストを少し減らす
                If _FormOpt._TB_HoliD.Text.Length > 2 Then _FormOpt._TB_HoliD.Text = _FormOpt._TB_HoliD.Text.Substring(0, _FormOpt._TB_HoliD.Text.Length - 2)

                ' Moving the file into BackUp with a yyMMdd_HHmmss stamp after the DB write stops
                ' the next run from importing it again. The BackUp folder must already exist;
                ' otherwise the move throws and is logged.
                If _DBVer >= 7 Then

                    'DBに書き込み
                    _DB._Write_HoliD_ToDB()

                    'バックアップファイル作成
                    System.IO.File.Move(_MyPath & "\Holiday.txt", _MyPath & "\BackUp\" & "Holiday_" & Now.ToString("yyMMdd_HHmmss") & ".txt")

                End If

            Else
                ' When _DBVer is below 7 and there is no file, the holiday lists stay empty.
                If _DBVer >= 7 Then
                    'DBから読み込み
                    _DB._Read_HoliD_ByDB()
                End If
            End If

            _SpecialDayList.Clear()
            _SpecialDayNameList.Clear()
            _FormOpt._TB_SplD.Clear()

            If System.IO.File.Exists(_MyPath & "\Specialday.txt") Then
                Using laSR As New System.IO.StreamReader(_MyPath & "\Specialday.txt", System.Text.Encoding.GetEncoding(932))
                    Do While laSR.Peek() >= 0
                        laLin = Trim(laSR.ReadLine)

                        ' A line needs at least seven characters: five for "MM/dd", a separator at
                        ' index 5, and at least one name character from index 6 on. Unlike the
                        ' holiday loop, lines that fail this check never reach the text box.
                        If laLin = "" OrElse laLin.Length < 7 Then
                            Continue Do
                        End If

                        '追加テキスト作成
                        _FormOpt._TB_SplD.Text += laLin & vbCrLf

                        ' Fixed positions are used here rather than a search for a space, so the
                        ' date must be exactly the first five characters.
                        laD = Trim(laLin.Substring(0, 5))
                        laNm = Trim(laLin.Substring(6))

                        If laD <> "" AndAlso laNm <> "" Then
                        Else
                            Continue Do
                        End If

                        laMdi = CInt(laD.Replace("/", ""))
                        ' Adding the current year makes the comparison with Today match the same
                        ' month and day in any year.
                        laMd = DateValue(Today.Year.ToString & "/" & laD)

                        '追加テキスト作成
                        If _SpecialDayList.Contains(laMdi) = False OrElse _SpecialDayNameList.Contains(laNm) = False Then

                            ' A line is skipped only when both its date and its name are already
                            ' listed; the same date with a new name, or the same name on another
                            ' date, is still added.
                            _SpecialDayList.Add(laMdi)

                            _GK = _Get_Kana(laNm)

                            ' The name list gets an entry only when the first element is
                            ' non-empty, while the date was already added above.
                            If _GK(0) <> "" Then
                                _SpecialDayNameList.Add(_GK(0))

                                If laMd = Today Then
                                    _SplDTxtD &= "○ " & _GK(0) & vbCrLf
                                End If

                            End If

                            If _GK(1) <> "" AndAlso laMd = Today Then
                                _SplDTxtV &= _GK(1) & "、"

                            End If

                        End If
                    Loop
                End Using

                'テキストを少し減らす
                If _FormOpt._TB_SplD.Text.Length > 2 Then _FormOpt._TB_SplD.Text = _FormOpt._TB_SplD.Text.Substring(0, _FormOpt._TB_SplD.Text.Length - 2)

                If _DBVer >= 7 Then

                    'DBに書き込み
                    _DB._Write_SpecialD_ToDB()

                    'バックアップファイル作成
                    System.IO.File.Move(_MyPath & "\Specialday.txt", _MyPath & "\BackUp\" & "Specialday_" & Now.ToString("yyMMdd_HHmmss") & ".txt")

                End If
            Else
                If _DBVer >= 7 Then
                    'DBから読み込み
                    _DB._Read_SpecialD_ByDB()

                End If
            End If

            ' Readme lines are shown trimmed, and the final line break is kept, unlike in the two
            ' boxes above.
            _FormOpt._RTB_Readme.Clear()

            If System.IO.File.Exists(_MyPath & "\Readme.txt") Then
                Using laSR As New System.IO.StreamReader(_MyPath & "\Readme.txt", System.Text.Encoding.GetEncoding(932))
                    Do While laSR.Peek() >= 0
                        laLin = Trim(laSR.ReadLine)

                        '追加テキスト作成
                        _FormOpt._RTB_Readme.Text += laLin & vbCrLf

                    Loop
                End Using
            End If


        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub

    Public Sub _Read_Task()

        Dim laWkI As Integer

        Try

            Dim laLin As String
            Dim laRaw As String
            Dim laA As String
            Dim laD As String
            Dim laDA() As String

            _TaskSetList.Clear()

            ' The old alarm file is renamed only when no task file exists, so an existing task
            ' file is never overwritten.
            If System.IO.File.Exists(_MyPath & "\LorriVan_Alarm.txt") = True AndAlso System.IO.File.Exists(_MyPath & "\LorriVan_Task.txt") = False Then
                '古いアラームファイルが残っている場合、新しいタスクファイルへ移行
                System.IO.File.Move(_MyPath & "\LorriVan_Alarm.txt", _MyPath & "\LorriVan_Task.txt")
            End If


            ' Exit Try still runs the Finally block, so the combo box is also rebuilt from a list
            ' loaded from the DB.
            If _DBVer >= 7 AndAlso System.IO.File.Exists(_MyPath & "\LorriVan_Task.txt") = False Then
                _DB._Read_TaskDB()
                Exit Try
            End If

            If System.IO.File.Exists(_MyPath & "\LorriVan_Task.txt") Then

                Using laSR As New System.IO.StreamReader(_MyPath & "\LorriVan_Task.txt", System.Text.Encoding.GetEncoding(932))
                    Do While laSR.Peek() >= 0
                        laRaw = Trim(laSR.ReadLine)
                        ' Keys and headers are matched in lower case, but laRaw is kept so that
                        ' values, such as Action Data, keep their original case.
                        laLin = laRaw.ToLower

                        '空行はスキップ
                        If laLin = "" Then
                            Continue Do
                        End If

                        laA = ""
                        laD = ""

                        If laLin.StartsWith("[set") Then
                            ' laWkI counts headers from 1, so an unnamed third set becomes タスク設定3;
                            ' it does not depend on the number _Write_Task puts in the header.
                            laWkI += 1

                            _WkTaskSet = New _TaskSet

                            ' A "]" at the end means the set has no name. Otherwise the name is
                            ' taken from the lowercased line, so "[Set 0]Morning" gives "morning".
                            If laLin.IndexOf("]") = laLin.Length - 1 Then
                                _WkTaskSet._Name = "タスク設定" & laWkI.ToString
                            Else
                                _WkTaskSet._Name = laLin.Substring(laLin.IndexOf("]") + 1)
                            End If

                        ElseIf laLin.StartsWith("[end of set") Then
                            ' A set joins the list only when its end marker is read; a set without
                            ' one is never added.
                            _TaskSetList.Add(_WkTaskSet)

                        Else
                            ' Lines without "=", and lines with an empty key or value, are
                            ' ignored. So "Day Of Week=", written for an empty list, leaves that
                            ' field at the _TaskSet default.
                            If laLin.IndexOf("=") = -1 Then
                                Continue Do
                            Else
                                laA = Trim(laLin.Substring(0, laLin.IndexOf("=")))
                                laD = Trim(laRaw.Substring(laRaw.IndexOf("=") + 1))

                                If laA <> "" AndAlso laD <> "" Then
                                Else
                                    Continue Do
                                End If

                            End If

                            ' Unknown keys pass through with no effect; CBool or CInt on bad text
                            ' throws and stops the rest of the file.
                            Select Case laA
                                Case "enabled"
                                    _WkTaskSet._Enable = CBool(laD)
                                Case "start time"
                                    _WkTaskSet._ST = CInt(laD)

                                Case "holiday"
                                    _WkTaskSet._EnbHoliDay = CBool(laD)
                                Case "not holiday"
                                    _WkTaskSet._EnbWeekDay = CBool(laD)

                                Case "last day"
                                    _WkTaskSet._EnbLastDay = CBool(laD)

                                Case "use day of week"
                                    _WkTaskSet._EnbDoW = CBool(laD)
                                Case "day of week"
                                    ' The list is replaced, and repeats are dropped while
                                    ' first-seen order is kept: "1,3,1" gives 1 and 3.
                                    _WkTaskSet._DoW = New List(Of Integer)
                                    laDA = laD.Split(",")
                                    For i = 0 To laDA.Length - 1
                                        If _WkTaskSet._DoW.Contains(CInt(laDA(i))) = False Then
                                            _WkTaskSet._DoW.Add(CInt(laDA(i)))
                                        End If
                                    Next

                                Case "day of week num"
                                    _WkTaskSet._DoW_WeekNum = New List(Of Integer)
                                    laDA = laD.Split(",")
                                    For i = 0 To laDA.Length - 1
                                        If _WkTaskSet._DoW_WeekNum.Contains(CInt(laDA(i))) = False Then
                                            _WkTaskSet._DoW_WeekNum.Add(CInt(laDA(i)))
                                        End If
                                    Next

                                Case "use day"
                                    _WkTaskSet._EnbDays = CBool(laD)
                                Case "days"
                                    _WkTaskSet._Days = New List(Of Integer)
                                    laDA = laD.Split(",")
                                    For i = 0 To laDA.Length - 1
                                        If _WkTaskSet._Days.Contains(CInt(laDA(i))) = False Then
                                            _WkTaskSet._Days.Add(CInt(laDA(i)))
                                        End If
                                    Next

                                Case "action"
                                    _WkTaskSet._Act = CInt(laD)
                                    ' A stored action of 0 is read back as 9.
                                    If _WkTaskSet._Act = 0 Then
                                        _WkTaskSet._Act = 9
                                    End If


                                Case "action data"
                                    _WkTaskSet._ActData = laD

                            End Select

                        End If
                    Loop
                End Using

                If _DBVer >= 7 Then
                    'DB書き込み
                    _DB._Write_TaskDB()

                    'バックアップファイル作成
                    System.IO.File.Move(_MyPath & "\LorriVan_Task.txt", _MyPath & "\BackUp\" & "LorriVan_Task_" & Now.ToString("yyMMdd_HHmmss") & ".txt")

                End If
            Else
                'ファイルがない場合、作成せず
            End If
        Catch ex As Exception
            _LogOut(ex)
        Finally

            ' Runs after success, after a logged failure, and after the DB-only path.
            _FormOpt._Make_TaskCbBx()

        End Try

    End Sub

    Public Sub _Write_Task()

        Try
            ' With an empty list, the DB write is still called when _DBVer is 7 or more; otherwise
            ' the file is deleted so it cannot reload old sets.
            If _TaskSetList.Count = 0 Then

                If _DBVer >= 7 Then
                    _DB._Write_TaskDB()
                Else
                    If System.IO.File.Exists(_MyPath & "\LorriVan_Task.txt") Then
                        System.IO.File.Delete(_MyPath & "\LorriVan_Task.txt")
                    End If
                End If

                Exit Try

            End If

            If _DBVer < 7 Then

                Dim laxRw As String
                Dim laI As Integer
                Dim laJ As Integer
                Dim laK As Integer
                Dim laS As Integer

                ' False overwrites the file, so it always holds exactly the current list.
                Using laSW As New System.IO.StreamWriter(_MyPath & "\LorriVan_Task.txt", False, System.Text.Encoding.GetEncoding(932))

                    For laI = 0 To _TaskSetList.Count - 1

                        _WkTaskSet = _TaskSetList(laI)

                        ' The header number is the zero-based list index; the reader ignores it
                        ' and keeps only the text after "]".
                        laSW.WriteLine("[Set " & laI.ToString & "]" & _WkTaskSet._Name)
                        laSW.WriteLine("Enabled=" & _WkTaskSet._Enable.ToString)
                        laSW.WriteLine("Start Time=" & _WkTaskSet._ST.ToString)

                        laSW.WriteLine("Holiday=" & _WkTaskSet._EnbHoliDay.ToString)
                        laSW.WriteLine("Not Holiday=" & _WkTaskSet._EnbWeekDay.ToString)

                        laSW.WriteLine("Last Day=" & _WkTaskSet._EnbLastDay.ToString)

                        laSW.WriteLine("Use Day Of Week=" & _WkTaskSet._EnbDoW.ToString)

                        laxRw = ""
                        ' Values are joined with commas and the trailing comma is cut, so 1, 3, 5
                        ' is written as "1,3,5"; a null or empty list writes the bare key.
                        If _WkTaskSet._DoW IsNot Nothing AndAlso _WkTaskSet._DoW.Count > 0 Then
                            For laJ = 0 To _WkTaskSet._DoW.Count - 1
                                laxRw &= _WkTaskSet._DoW(laJ).ToString & ","
                            Next
                            laxRw = laxRw.Substring(0, laxRw.Length - 1)
                        End If
                        laSW.WriteLine("Day Of Week=" & laxRw)

                        laxRw = ""
                        If _WkTaskSet._DoW_WeekNum IsNot Nothing AndAlso _WkTaskSet._DoW_WeekNum.Count > 0 Then
                            For laK = 0 To _WkTaskSet._DoW_WeekNum.Count - 1
                                laxRw &= _WkTaskSet._DoW_WeekNum(laK).ToString & ","
                            Next
                            laxRw = laxRw.Substring(0, laxRw.Length - 1)
                        End If
                        laSW.WriteLine("Day Of Week Num=" & laxRw)

                        laSW.WriteLine("Use Day=" & _WkTaskSet._EnbDays.ToString)

                        laxRw = ""
                        If _WkTaskSet._Days IsNot Nothing AndAlso _WkTaskSet._Days.Count > 0 Then
                            For laS = 0 To _WkTaskSet._Days.Count - 1
                                laxRw &= _WkTaskSet._Days(laS).ToString & ","
                            Next
                            laxRw = laxRw.Substring(0, laxRw.Length - 1)
                        End If
                        laSW.WriteLine("Days=" & laxRw)

                        laSW.WriteLine("Action=" & _WkTaskSet._Act.ToString)
                        laSW.WriteLine("Action Data=" & _WkTaskSet._ActData)
                        laSW.WriteLine("[End of Set]")
                        laSW.WriteLine()

                    Next

                End Using

            Else
                _DB._Write_TaskDB()
            End If


        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub

    ''' <summary>
    ''' _ScdAct becomes True when at least one process with the given name is running; after an
    ''' exception it keeps its previous value.
    ''' </summary>
    Public Sub _ScdChk()

        Try

            Dim laPs As Process() = Process.GetProcessesByName("OzScheduler")

            If laPs.Length > 0 Then
                _ScdAct = True
            Else
                _ScdAct = False
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub

    Public Sub _Read_Intv()

        Dim laWkI As Integer

        Try
            _IntvSetList.Clear()

            Dim laLin As String

            Dim laA As String
            Dim laD As String
            Dim laDA() As String

            ' With no file, the list stays cleared and Exit Sub skips the combo-box rebuild and
            ' _Make_Tick.
            If System.IO.File.Exists(_MyPath & "\LorriVan_Interval.txt") = False Then

                Exit Sub

            End If

            Using laSR As New System.IO.StreamReader(_MyPath & "\LorriVan_Interval.txt", System.Text.Encoding.GetEncoding(932))
                Do While laSR.Peek() >= 0
                    ' Unlike the task reader, the whole line is lowercased here, values included.
                    laLin = Trim(laSR.ReadLine).ToLower

                    '空行はスキップ
                    If laLin = "" Then
                        Continue Do
                    End If

                    laA = ""
                    laD = ""

                    If laLin.StartsWith("[set") Then
                        laWkI += 1

                        _WkIntvSet = New _IntvSet

                        If laLin.IndexOf("]") = laLin.Length - 1 Then
                            _WkIntvSet._Name = "インターバル設定" & laWkI.ToString
                        Else
                            _WkIntvSet._Name = laLin.Substring(laLin.IndexOf("]") + 1)
                        End If

                    ElseIf laLin.StartsWith("[end of set") Then
                        _IntvSetList.Add(_WkIntvSet)

                    Else
                        If laLin.IndexOf("=") = -1 Then
                            Continue Do
                        Else
                            laA = Trim(laLin.Substring(0, laLin.IndexOf("=")))
                            laD = Trim(laLin.Substring(laLin.IndexOf("=") + 1))

                            If laA <> "" AndAlso laD <> "" Then
                            Else
                                Continue Do
                            End If

                        End If

                        Select Case laA
                            Case "enabled"
                                _WkIntvSet._Enable = CBool(laD)
                            ' The interval file uses "starttime" and "endtime" with no space,
                            ' unlike "start time" in the task file.
                            Case "starttime"
                                _WkIntvSet._ST = CInt(laD)
                            Case "endtime"
                                _WkIntvSet._ET = CInt(laD)

                            Case "holiday"
                                _WkIntvSet._EnbHoliDay = CBool(laD)
                            Case "not holiday"
                                _WkIntvSet._EnbWeekDay = CBool(laD)
                            Case "last day"
                                _WkIntvSet._EnbLastDay = CBool(laD)

                            Case "use day of week"
                                _WkIntvSet._EnbDoW = CBool(laD)
                            Case "day of week"
                                _WkIntvSet._DoW = New List(Of Integer)
                                laDA = laD.Split(",")
                                For i = 0 To laDA.Length - 1
                                    If _WkIntvSet._DoW.Contains(CInt(laDA(i))) = False Then
                                        _WkIntvSet._DoW.Add(CInt(laDA(i)))
                                    End If
                                Next

                            Case "use day"
                                _WkIntvSet._EnbDays = CBool(laD)
                            Case "days"
                                _WkIntvSet._Days = New List(Of Integer)
                                laDA = laD.Split(",")
                                For i = 0 To laDA.Length - 1
                                    If _WkIntvSet._Days.Contains(CInt(laDA(i))) = False Then
                                        _WkIntvSet._Days.Add(CInt(laDA(i)))
                                    End If
                                Next

                            Case "mute"
                                _WkIntvSet._Mute = CBool(laD)
                            Case "interval"
                                _WkIntvSet._Intv = CInt(laD)

                        End Select

                    End If
                Loop
            End Using

            ' These run only after the whole file has been read; an exception skips both.
            _FormOpt._Make_IntvCbBx()
            _Make_Tick()

        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub


End Module
