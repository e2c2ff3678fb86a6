' Migrates an older SQLite scheduler database and several optional text files into the version-7
' SQLite database that sits next to the executable. On load the form finds the newest source file
' it can, records its version in _OldVer, and sets _TxtOnly when there is none. The OK button then
' clears the repeatable destination tables, runs the table converter for that version, and finally
' runs the four text importers in a fixed order. Each table converter reads the source through one
' data reader and writes each row through a new destination connection, passing raw values through
' _ChgInt, _ChgStr, _ChgDate and _ChgBool so that nulls and unexpected types become defaults.
' Every step catches and logs its own exceptions through _LogOut, and a step that finishes moves
' its source file into the BackUp folder under a timestamped name so that the next run does not
' pick it up again.
Imports System.Data.SQLite
Imports System.IO
Imports System.Text

''' <summary>
''' The fields below carry state from the load handler to the OK handler and serve as working state
''' that the converters share. Me_Load sets them once, and later methods read them.
''' </summary>
Public Class Form_Convert

    ''' <summary>
    ''' The directory that holds the executable. Every file path in the class is built from it: both
    ''' databases, the text imports, the BackUp folder and Err.log.
    ''' </summary>
    Private _MyPath As String                   ' ソフトのパス
    ''' <summary>
    ''' Connection string for the source database that Me_Load selected. It stays Nothing when no
    ''' source file exists, so the converters that use it must only run when _TxtOnly is False.
    ''' </summary>
    Private _DBStrSrc As String                 ' 移行元DBパス名
    ''' <summary>
    ''' Connection string for the destination database. Every write in the class goes through it,
    ''' whichever source version was found.
    ''' </summary>
    Private _DBStrDst As String                 ' 移行先DBパス名
    ''' <summary>
    ''' Running memo number within one date. The memo loops reset it to 0 at each date break and add
    ''' 1 per row, so the first memo of each date gets 1.
    ''' </summary>
    Private _Cnt As Integer                     ' カウンタ
    ''' <summary>
    ''' Template number for the row being processed. The version-5 path derives it from a date, and
    ''' the version-6 path copies it from the source column.
    ''' </summary>
    Private _TNo As Integer                     ' テンプレート番号(Dateが番号)
    ''' <summary>
    ''' Source layout selector: 6, 5, or 0 for the unnumbered file. It also stays 0 when nothing was
    ''' found, and in that case _TxtOnly keeps the OK handler from acting on it.
    ''' </summary>
    Private _OldVer As Integer                  ' OldVer()
    ''' <summary>
    ''' Date of the previous memo row. Comparing it with the current row's date decides when _Cnt
    ''' restarts at 1.
    ''' </summary>
    Private _PrvDt As Date                      ' ブレイク用前回日付
    ''' <summary>
    ''' True when no source database exists. The OK handler then skips both the table clear and the
    ''' table conversion and runs only the text imports.
    ''' </summary>
    Private _TxtOnly As Boolean                 ' テキスト取込モードフラグ

    ' -------------------------------------  ロード
    '   Arg     : sender      : object         : 
    '             e           : EventArgs      : 
    '   Return  : 
    ' ----------------------------------------------------
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' パス名はexeと同じ場所を使う
        _MyPath = My.Application.Info.DirectoryPath

        ' 新バージョンDB設定
        _DBStrDst = "Version=3;Data Source=" & _MyPath & "\OzScheduler7.sqlite;New=False;Compress=True;"

        ' 新バージョンファイルチェック
        If Not File.Exists(_MyPath & "\OzScheduler7.sqlite") Then
            ' The converters only insert into tables of an existing destination file, and nothing
            ' in this class creates the file or its tables. Without the file the program ends
            ' right after this message.
            MsgBox("OzScheduler7.sqliteをexeと同じ場所にコピーして下さい")
            End
        End If

        '------------------------------------------------------------------------------------
        '   旧バージョンチェック
        '------------------------------------------------------------------------------------

        ' ver6ファイルチェック
        If File.Exists(_MyPath & "\OzScheduler6.sqlite") Then
            ' The checks run from the newest version down, and the first file found wins. If both
            ' a version-6 and a version-5 file are present, only the version-6 file is converted
            ' and the version-5 file is left alone.
            _OldVer = 6     ' 元OzSche version
            ' 旧バージョンDB設定
            _DBStrSrc = "Version=3;Data Source=" & _MyPath & "\OzScheduler6.sqlite;New=False;Compress=True;"
            ' This label tells the user which file will be read before they press OK. The
            ' converters later overwrite it with progress messages.
            _L_メッセージ.Text = "<OzScheduler6.sqlite>から<OzScheduler7.sqlite>にデータをコンバートします"
        Else

            ' ver5ファイルチェック
            If File.Exists(_MyPath & "\OzScheduler5.sqlite") Then
                ' Version 5 is used only when no version-6 file exists. Its tables use English
                ' names, and _CvtData5 reads them.
                _OldVer = 5     ' 元OzSche version
                ' 旧バージョンDB設定
                _DBStrSrc = "Version=3;Data Source=" & _MyPath & "\OzScheduler5.sqlite;New=False;Compress=True;"
                _L_メッセージ.Text = "<OzScheduler5.sqlite>から<OzScheduler7.sqlite>にデータをコンバートします"
            Else

                ' ver6以前ファイルチェック
                If File.Exists(_MyPath & "\OzScheduler.sqlite") Then
                    ' The unnumbered file is recorded as 0. The OK handler sends it to _CvtData5
                    ' as well, so it must have the same English-named tables as version 5.
                    _OldVer = 0     ' 元OzSche version
                    ' 旧バージョンDB設定
                    _DBStrSrc = "Version=3;Data Source=" & _MyPath & "\OzScheduler.sqlite;New=False;Compress=True;"
                    _L_メッセージ.Text = "<OzScheduler.sqlite>から<OzScheduler7.sqlite>にデータをコンバートします"
                Else
                    ' With no source database the form still allows OK, because the holiday,
                    ' special-day, task and default-memo text files can be imported on their own.
                    _L_メッセージ.Text = "変換可能な元データベースがありません"
                    ' This flag makes the OK handler skip _MstClr, so the schedule, memo and
                    ' template data already in the destination survives a text-only run.
                    _TxtOnly = True
                End If

            End If
        End If

    End Sub

    ' -------------------------------------  変換実施
    '   Arg     : sender      : object         : 
    '             e           : EventArgs      : 
    '   Return  : 
    ' ----------------------------------------------------
    Private Sub _B_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_OK.Click
        ' Order matters here: the destination tables are emptied first, then refilled from the old
        ' database, and the text imports run last. The text imports clear and fill their own
        ' tables, which neither the clear step nor the table converters touch.
        Try
            ' In text-only mode _DBStrSrc is Nothing, so this guard also keeps any converter from
            ' opening a connection without a data source.
            If Not _TxtOnly Then

                ' 繰り返しデータはクリアする
                _MstClr()       ' 各種データクリア

                ' 旧バージョンにあわせた変換
                If _OldVer = 0 Then                     ' ver6以前
                    ' The unnumbered file shares the version-5 layout, so it goes through the same
                    ' converter. _CvtData5 then uses _OldVer to decide which file to move to
                    ' BackUp.
                    _CvtData5()
                ElseIf _OldVer = 5 Then                 ' ver5
                    ' Version-5 source: converts English-named tables and rebuilds date-times and
                    ' template numbers from the older encoding.
                    _CvtData5()
                ElseIf _OldVer = 6 Then                 ' ver6
                    ' Version-6 source: its tables already match the destination's Japanese-named
                    ' layout, so _CvtData6 mostly copies columns one for one.
                    _CvtData6()
                End If

            End If

            ' 休日マスター
            _CvtHoliD()

            ' 記念日マスター
            _CvtSplD()

            ' タスク
            _CvtTask()

            ' デフォルトメモ
            _CvtDftMem()

            ' Each called method catches and logs its own exceptions, so this message appears even
            ' when a step failed part way. In that case Err.log holds the last exception.
            MsgBox("変換が終了しました")
        Catch ex As Exception
            ' Only exceptions thrown outside the called methods' own handlers reach this point,
            ' because each of them logs and swallows its own errors.
            _LogOut(ex)
        End Try

    End Sub

    ' -------------------------------------  閉じる
    '   Arg     : sender      : object         : 
    '             e           : EventArgs      : 
    '   Return  : 
    ' ----------------------------------------------------
    Private Sub _B_Cnl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_キャンセル.Click
        ' End terminates the process at once. Every destination write is a separate auto-committed
        ' statement, so nothing is left pending when the program stops.
        Try
            End
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' -------------------------------------  繰り返しデータクリア
    '   Arg     : Non
    '   Return  : Non
    ' ----------------------------------------------------
    Public Sub _MstClr()
        ' Empties six destination tables, one connection per table and no enclosing transaction.
        ' If one delete fails, the tables before it are already empty and the ones after it keep
        ' their rows. The holiday, special-day, fixed-task and default-memo tables are not cleared
        ' here; their importers clear them only when the matching text file exists.
        Try
            ' アイテムマスター
            Using _Scn1 As New SQLiteConnection(_DBStrDst)
                Using _Cmd1 As New SQLiteCommand
                    _Scn1.Open()
                    _Cmd1.Connection = _Scn1
                    _Cmd1.CommandText = "Delete From アイテムマスター"
                    _Cmd1.ExecuteNonQuery()
                    ' Disposing here closes the connection before the next table's connection
                    ' opens. The second Dispose at the end of the Using block has no further
                    ' effect.
                    _Scn1.Dispose()
                End Using
            End Using

            ' 予定データ
            Using _Scn2 As New SQLiteConnection(_DBStrDst)
                Using _Cmd2 As New SQLiteCommand
                    _Scn2.Open()
                    _Cmd2.Connection = _Scn2
                    _Cmd2.CommandText = "Delete From 予定データ"
                    _Cmd2.ExecuteNonQuery()
                    _Scn2.Dispose()
                End Using
            End Using

            ' 予定テンプレート
            Using _Scn3 As New SQLiteConnection(_DBStrDst)
                Using _Cmd3 As New SQLiteCommand
                    _Scn3.Open()
                    _Cmd3.Connection = _Scn3
                    _Cmd3.CommandText = "Delete From 予定テンプレート"
                    _Cmd3.ExecuteNonQuery()
                    _Scn3.Dispose()
                End Using
            End Using

            ' メモテンプレート
            Using _Scn4 As New SQLiteConnection(_DBStrDst)
                Using _Cmd4 As New SQLiteCommand
                    _Scn4.Open()
                    _Cmd4.Connection = _Scn4
                    _Cmd4.CommandText = "Delete From メモテンプレート"
                    _Cmd4.ExecuteNonQuery()
                    _Scn4.Dispose()
                End Using
            End Using

            ' メモデータ
            Using _Scn5 As New SQLiteConnection(_DBStrDst)
                Using _Cmd5 As New SQLiteCommand
                    _Scn5.Open()
                    _Cmd5.Connection = _Scn5
                    _Cmd5.CommandText = "Delete From メモデータ"
                    _Cmd5.ExecuteNonQuery()
                    _Scn5.Dispose()
                End Using
            End Using

            ' テンプレートマスター
            Using _Scn6 As New SQLiteConnection(_DBStrDst)
                Using _Cmd6 As New SQLiteCommand
                    _Scn6.Open()
                    _Cmd6.Connection = _Scn6
                    _Cmd6.CommandText = "Delete From テンプレートマスター"
                    _Cmd6.ExecuteNonQuery()
                    _Scn6.Dispose()
                End Using
            End Using

            ' 画面表示
            _L_メッセージ.Text = "DBをクリアしました"
            ' All work runs on the UI thread. DoEvents processes the pending paint messages so
            ' that the label change is actually drawn before the next long step.
            Application.DoEvents()

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' -------------------------------------  バージョン5データコンバート
    '   Arg     : Non
    '   Return  : Non
    ' ----------------------------------------------------
    Public Sub _CvtData5()
        ' Converts seven source tables in a fixed order, and the order matters. Schedule rows must
        ' exist before the SpecialAction stage updates them by start time, and template schedule
        ' rows must exist before the TemplateSA stage updates them. An exception anywhere jumps to
        ' the handler, which skips the remaining stages and the final move of the source file.
        Try

            ' アイテムマスター（変換元）
            Using _ScnSrc As New SQLiteConnection(_DBStrSrc)
                Using _CmdSrc As New SQLiteCommand

                    ' 変換元データベースOPEN
                    _ScnSrc.Open()
                    _CmdSrc.Connection = _ScnSrc
                    ' Item codes are copied as they are, so the destination item numbers match the
                    ' numbers the old schedule rows refer to in their ItemCd column.
                    _CmdSrc.CommandText = "Select * From ItemMaster Order By ItemCd"

                    ' 取込みループ
                    Using _DrSrc As SQLiteDataReader = _CmdSrc.ExecuteReader()
                        Do While _DrSrc.Read

                            ' アイテムマスター（変換先）
                            Using _ScnMmr As New SQLiteConnection(_DBStrDst)
                                ' Each row opens and closes its own destination connection while
                                ' the source reader stays open on the other file. Each insert is
                                ' therefore committed on its own, and rows written before a
                                ' failure remain.
                                Using _CmdMmr As New SQLiteCommand

                                    ' 変換先DB OPEN
                                    _ScnMmr.Open()
                                    _CmdMmr.Connection = _ScnMmr
                                    _CmdMmr.CommandText = "Insert Into アイテムマスター " & _
                                                          "(アイテムNo,アイテム名,背景色,文字色,有効,読みがな,補助データタイプ,補助データ説明) " & _
                                                          "Values(@_no,@_nm,@_bcol,@_fcol,@_enb,@_kana,@_typ,@_cmnt)"
                                    _CmdMmr.Parameters.Clear()
                                    ' A null or non-numeric code becomes 0, so several damaged
                                    ' source rows would all be written with item number 0.
                                    _CmdMmr.Parameters.Add("@_no", DbType.Int32).Value = _ChgInt(_DrSrc.Item("ItemCd"))
                                    _CmdMmr.Parameters.Add("@_nm", DbType.String).Value = _ChgStr(_DrSrc.Item("ItemName"))
                                    _CmdMmr.Parameters.Add("@_bcol", DbType.String).Value = _ChgStr(_DrSrc.Item("ItemColor"))
                                    _CmdMmr.Parameters.Add("@_fcol", DbType.String).Value = _ChgStr(_DrSrc.Item("ItemForeColor"))
                                    _CmdMmr.Parameters.Add("@_enb", DbType.Boolean).Value = _ChgBool(_DrSrc.Item("ItemEnable"))
                                    _CmdMmr.Parameters.Add("@_kana", DbType.String).Value = _ChgStr(_DrSrc.Item("ItemKana"))
                                    ' The old layout has no auxiliary-data columns, so the type is
                                    ' written as 0 and the description as an empty string.
                                    _CmdMmr.Parameters.Add("@_typ", DbType.Int32).Value = 0
                                    _CmdMmr.Parameters.Add("@_cmnt", DbType.String).Value = ""
                                    _CmdMmr.ExecuteNonQuery()

                                    ' アイテムマスターの終了
                                    _ScnMmr.Dispose()
                                End Using
                            End Using

                        Loop
                    End Using

                    ' 変換元データベースCLOSE
                    _ScnSrc.Dispose()

                End Using
            End Using
            _L_メッセージ.Text = "アイテムマスターの変換が終了しました"
            Application.DoEvents()

            ' 予定データ
            Using _ScnSrc As New SQLiteConnection(_DBStrSrc)
                Using _CmdSrc As New SQLiteCommand

                    ' 変換元データベースOPEN
                    _ScnSrc.Open()
                    _CmdSrc.Connection = _ScnSrc
                    ' Sorting by date and then time means that, when two rows share a start, the
                    ' later one receives the same action-data updates in the SpecialAction stage,
                    ' because those updates match on start time only.
                    _CmdSrc.CommandText = "Select * From ScheData Order By YMD,Time1"

                    ' 取込みループ
                    Using _DrSrc As SQLiteDataReader = _CmdSrc.ExecuteReader()
                        Do While _DrSrc.Read

                            ' 予定データ（変換先）
                            Using _Scn As New SQLiteConnection(_DBStrDst)
                                Using _Cmd As New SQLiteCommand

                                    ' 変換先DB OPEN
                                    _Scn.Open()
                                    _Cmd.Connection = _Scn
                                    _Cmd.CommandText = "Insert Into 予定データ " & _
                                                       "(開始日時,終了日時,アイテムNo,開始時動作,開始時動作データ," & _
                                                        "予告時間,終了時動作,終了時動作データ,コメント,アイテム補助データ) " & _
                                                       "Values(@_dttm1,@_dttm2,@_item,@_bgn,@_bgndata," & _
                                                              "@_mod,@_end,@_enddata,@_comment,@_sub)"
                                    _Cmd.Parameters.Clear()
                                    ' Time1 holds the time of day as an HHMM integer. For 930,
                                    ' integer division by 100 gives 9 hours and Mod 100 gives 30
                                    ' minutes, so the start is 09:30 on the YMD date. A non-date
                                    ' YMD falls back to 1900/01/01.
                                    _Cmd.Parameters.Add("@_dttm1", DbType.DateTime).Value = _ChgDate(_DrSrc.Item("YMD")).AddHours(_ChgInt(_DrSrc.Item("Time1")) \ 100).AddMinutes(_ChgInt(_DrSrc.Item("Time1")) Mod 100)
                                    ' The end uses the same YMD date as the start. A Time2 of 2430
                                    ' therefore gives 24 hours plus 30 minutes, which lands at
                                    ' 00:30 on the following day.
                                    _Cmd.Parameters.Add("@_dttm2", DbType.DateTime).Value = _ChgDate(_DrSrc.Item("YMD")).AddHours(_ChgInt(_DrSrc.Item("Time2")) \ 100).AddMinutes(_ChgInt(_DrSrc.Item("Time2")) Mod 100)
                                    _Cmd.Parameters.Add("@_item", DbType.Int32).Value = _ChgInt(_DrSrc.Item("ItemCd"))
                                    _Cmd.Parameters.Add("@_bgn", DbType.Int32).Value = _ChgInt(_DrSrc.Item("BeginScd"))
                                    ' The start action data is left empty here. The SpecialAction
                                    ' stage below fills it in when a matching start-action row
                                    ' exists.
                                    _Cmd.Parameters.Add("@_bgndata", DbType.String).Value = ""
                                    ' The advance-notice time starts at 0. The SpecialAction stage
                                    ' overwrites it when a start action carries a numeric ActData.
                                    _Cmd.Parameters.Add("@_mod", DbType.Int32).Value = 0
                                    _Cmd.Parameters.Add("@_end", DbType.Int32).Value = _ChgInt(_DrSrc.Item("EndScd"))
                                    ' The end action data is also left empty and is filled later
                                    ' from SpecialAction rows whose Begin_End is not 1.
                                    _Cmd.Parameters.Add("@_enddata", DbType.String).Value = ""
                                    _Cmd.Parameters.Add("@_comment", DbType.String).Value = _ChgStr(_DrSrc.Item("Remark"))
                                    ' The old layout has no item auxiliary data, so every
                                    ' converted schedule row gets an empty string here.
                                    _Cmd.Parameters.Add("@_sub", DbType.String).Value = ""
                                    _Cmd.ExecuteNonQuery()

                                    ' 予定データDBの終了
                                    _Scn.Dispose()
                                End Using
                            End Using

                        Loop
                    End Using

                    ' 変換元データベースCLOSE
                    _ScnSrc.Dispose()

                End Using
            End Using
            _L_メッセージ.Text = "予定データの変換が終了しました"
            Application.DoEvents()

            ' メモデータ
            _Cnt = 0
            ' The old memo table has no memo number, so one is made up per date by counting rows
            ' in sort order. For example, three memos on one date followed by one on the next are
            ' numbered 1, 2, 3 and then 1.
            Using _ScnSrc As New SQLiteConnection(_DBStrSrc)
                Using _CmdSrc As New SQLiteCommand

                    ' 変換元データベースOPEN
                    _ScnSrc.Open()
                    _CmdSrc.Connection = _ScnSrc
                    ' Sorting by YMD is what makes the date-break numbering work. Sorting by
                    ' Remark within a date means the numbers follow the alphabetical order of the
                    ' memo text.
                    _CmdSrc.CommandText = "Select * From ScheData2 Order By YMD,Remark"

                    ' 取込みループ
                    Using _DrMmr As SQLiteDataReader = _CmdSrc.ExecuteReader()
                        Do While _DrMmr.Read

                            ' 前回YMDと異なる場合はMemoNoをクリア
                            If _ChgDate(_DrMmr.Item("YMD")) <> _PrvDt Then
                                _Cnt = 0
                            End If
                            _PrvDt = _ChgDate(_DrMmr.Item("YMD"))
                            ' The counter goes up after the break check, so it holds this row's
                            ' number within its date.
                            _Cnt += 1

                            ' データ（変換先）
                            Using _ScnMemo As New SQLiteConnection(_DBStrDst)
                                Using _CmdMemo As New SQLiteCommand

                                    ' 変換先DB OPEN
                                    _ScnMemo.Open()
                                    _CmdMemo.Connection = _ScnMemo
                                    _CmdMemo.CommandText = "Insert Into メモデータ " & _
                                                           "(開始日,終了日,メモNo,メモ,データ) " & _
                                                           "Values(@_dt1,@_dt2,@_memono,@_memo,@_sub)"
                                    _CmdMemo.Parameters.Clear()
                                    ' The old memo covers a single day, so its one date is written
                                    ' as both the start date and the end date.
                                    _CmdMemo.Parameters.Add("@_dt1", DbType.Date).Value = _ChgDate(_DrMmr.Item("YMD"))
                                    _CmdMemo.Parameters.Add("@_dt2", DbType.Date).Value = _ChgDate(_DrMmr.Item("YMD"))
                                    ' The number assigned by the date-break count, not a value
                                    ' read from the source.
                                    _CmdMemo.Parameters.Add("@_memono", DbType.Int32).Value = _Cnt
                                    _CmdMemo.Parameters.Add("@_memo", DbType.String).Value = _ChgStr(_DrMmr.Item("Remark"))
                                    _CmdMemo.Parameters.Add("@_sub", DbType.String).Value = ""
                                    _CmdMemo.ExecuteNonQuery()

                                    ' 予定データDBの終了
                                    _ScnMemo.Dispose()
                                End Using
                            End Using

                        Loop
                    End Using

                    ' 変換元データベースCLOSE
                    _ScnSrc.Dispose()

                End Using
            End Using
            _L_メッセージ.Text = "メモデータの変換が終了しました"
            Application.DoEvents()

            ' 動作データ
            Using _ScnSrc As New SQLiteConnection(_DBStrSrc)
                Using _CmdSrc As New SQLiteCommand

                    ' 変換元データベースOPEN
                    _ScnSrc.Open()
                    _CmdSrc.Connection = _ScnSrc
                    ' Sorting by Begin_End within a date and time processes start actions before
                    ' end actions for the same slot. The two kinds update different columns, so
                    ' the order does not change the result.
                    _CmdSrc.CommandText = "Select * From SpecialAction Order By YMD,Time1,Begin_End"

                    ' 取込みループ
                    Using _DrSrc As SQLiteDataReader = _CmdSrc.ExecuteReader()
                        Do While _DrSrc.Read

                            ' 予定データ（変換先）
                            Using _Scn As New SQLiteConnection(_DBStrDst)
                                Using _Cmd As New SQLiteCommand
                                    Dim _chk As Boolean

                                    ' 変換先DB OPEN
                                    _Scn.Open()
                                    _Cmd.Connection = _Scn

                                    ' 開始・終了動作区分で処理分岐
                                    If _ChgInt(_DrSrc.Item("Begin_End")) = 1 Then       ' 開始動作の場合

                                        ' ActDataが数値ならば予告時間の更新
                                        _chk = IsNumeric(_DrSrc.Item("ActData"))
                                        If _chk Then

                                            ' The update finds its schedule row only by the start
                                            ' date-time rebuilt from YMD and Time1. It changes
                                            ' every converted schedule row with exactly that
                                            ' start, and it changes nothing if no schedule row has
                                            ' that start.
                                            _Cmd.CommandText = "Update 予定データ Set 予告時間=@_mod Where 開始日時=@_dttm1"
                                            _Cmd.Parameters.Clear()
                                            ' The numeric ActData goes through _ChgInt, so a
                                            ' decimal string such as 2.5 is rounded by CInt before
                                            ' it is stored as the advance-notice time.
                                            _Cmd.Parameters.Add("@_mod", DbType.Int32).Value = _ChgInt(_DrSrc.Item("ActData"))
                                            ' The same HHMM arithmetic as the schedule insert. The
                                            ' key must be computed identically, or the rebuilt
                                            ' value will not equal the stored 開始日時.
                                            _Cmd.Parameters.Add("@_dttm1", DbType.DateTime).Value = _ChgDate(_DrSrc.Item("YMD")).AddHours(_ChgInt(_DrSrc.Item("Time1")) \ 100).AddMinutes(_ChgInt(_DrSrc.Item("Time1")) Mod 100)

                                        Else                                            ' 文字なら開始時動作データ

                                            _Cmd.CommandText = "Update 予定データ Set 開始時動作データ=@_data Where 開始日時=@_dttm1"
                                            _Cmd.Parameters.Clear()
                                            _Cmd.Parameters.Add("@_data", DbType.String).Value = _ChgStr(_DrSrc.Item("ActData"))
                                            _Cmd.Parameters.Add("@_dttm1", DbType.DateTime).Value = _ChgDate(_DrSrc.Item("YMD")).AddHours(_ChgInt(_DrSrc.Item("Time1")) \ 100).AddMinutes(_ChgInt(_DrSrc.Item("Time1")) Mod 100)
                                        End If

                                    Else        ' 終了動作の場合

                                        ' End actions are also matched by start time, not end
                                        ' time, because the old row carries only Time1 as its slot
                                        ' key.
                                        _Cmd.CommandText = "Update 予定データ Set 終了時動作データ=@_data Where 開始日時=@_dttm1"
                                        _Cmd.Parameters.Clear()
                                        _Cmd.Parameters.Add("@_data", DbType.String).Value = _ChgStr(_DrSrc.Item("ActData"))
                                        _Cmd.Parameters.Add("@_dttm1", DbType.DateTime).Value = _ChgDate(_DrSrc.Item("YMD")).AddHours(_ChgInt(_DrSrc.Item("Time1")) \ 100).AddMinutes(_ChgInt(_DrSrc.Item("Time1")) Mod 100)

                                    End If
                                    ' One statement runs for every SpecialAction row, whichever
                                    ' branch built it. Each branch sets its own CommandText and
                                    ' parameters.
                                    _Cmd.ExecuteNonQuery()

                                    ' 予定データDBの終了
                                    _Scn.Dispose()
                                End Using
                            End Using

                        Loop
                    End Using

                    ' 変換元データベースCLOSE
                    _ScnSrc.Dispose()

                End Using
            End Using
            _L_メッセージ.Text = "特別動作データの変換が終了しました"
            Application.DoEvents()

            ' テンプレートマスター
            Using _ScnSrc As New SQLiteConnection(_DBStrSrc)
                Using _CmdSrc As New SQLiteCommand

                    ' 変換元データベースOPEN
                    _ScnSrc.Open()
                    _CmdSrc.Connection = _ScnSrc
                    ' Template rows are identified by a date, TemplateID, which is turned into a
                    ' template number below.
                    _CmdSrc.CommandText = "Select * From Template Order By TemplateID"

                    ' 取込みループ
                    Using _DrSrc As SQLiteDataReader = _CmdSrc.ExecuteReader()
                        ' The template number is the day count from 1900/01/01 to the TemplateID
                        ' date, plus one. A TemplateID two days after the base gives 2 + 1 = 3,
                        ' and a non-date value falls back to the base date and gives 1. The week
                        ' arguments have no effect on a day interval.
                        Do While _DrSrc.Read

                            ' テンプレートNoの算出
                            _TNo = CInt(DateDiff(DateInterval.Day, DateValue("1900/01/01"), _ChgDate(_DrSrc.Item("TemplateID")), _
                                                 FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) + 1

                            ' テンプレートマスター（変換先）
                            Using _ScnTmpMst As New SQLiteConnection(_DBStrDst)
                                Using _CmdTmpMst As New SQLiteCommand

                                    ' 変換先DB OPEN
                                    _ScnTmpMst.Open()
                                    _CmdTmpMst.Connection = _ScnTmpMst
                                    _CmdTmpMst.CommandText = "Insert Into テンプレートマスター " & _
                                                          "(テンプレートNo,省略時,テンプレート名) " & _
                                                          "Values(@_id,@_dft,@_nam)"
                                    _CmdTmpMst.Parameters.Clear()
                                    ' The derived number is stored as the key. The template data
                                    ' loops below derive their numbers from YMD in the same way,
                                    ' which keeps them linked to this row.
                                    _CmdTmpMst.Parameters.Add("@_id", DbType.Int32).Value = _TNo
                                    ' Only a genuine Boolean value counts. A null or a numeric
                                    ' flag becomes False.
                                    _CmdTmpMst.Parameters.Add("@_dft", DbType.Boolean).Value = _ChgBool(_DrSrc.Item("TemplateDefault"))
                                    _CmdTmpMst.Parameters.Add("@_nam", DbType.String).Value = _ChgStr(_DrSrc.Item("TemplateName"))
                                    _CmdTmpMst.ExecuteNonQuery()

                                    ' テンプレートマスターの終了
                                    _ScnTmpMst.Dispose()
                                End Using
                            End Using

                        Loop
                    End Using

                    ' 変換元データベースCLOSE
                    _ScnSrc.Dispose()

                End Using
            End Using
            _L_メッセージ.Text = "テンプレートマスターの変換が終了しました"
            Application.DoEvents()

            ' 予定テンプレート
            Using _ScnSrc As New SQLiteConnection(_DBStrSrc)
                Using _CmdSrc As New SQLiteCommand

                    ' 変換元データベースOPEN
                    _ScnSrc.Open()
                    _CmdSrc.Connection = _ScnSrc
                    ' Template schedule rows are keyed by the template's date in YMD, in the same
                    ' way that TemplateID keys the master rows.
                    _CmdSrc.CommandText = "Select * From TemplateData Order By YMD,Time1,Time2"

                    ' 取込みループ
                    Using _DrSrc As SQLiteDataReader = _CmdSrc.ExecuteReader()
                        ' This loop uses the same day-count formula on YMD, so a template row
                        ' whose YMD equals its master's TemplateID gets the same template number.
                        Do While _DrSrc.Read

                            ' テンプレートNoの算出
                            _TNo = CInt(DateDiff(DateInterval.Day, DateValue("1900/01/01"), _ChgDate(_DrSrc.Item("YMD")), _
                                                 FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) + 1

                            ' 予定データ（変換先）
                            Using _ScnTmp As New SQLiteConnection(_DBStrDst)
                                Using _CmdTmp As New SQLiteCommand

                                    ' 変換先DB OPEN
                                    _ScnTmp.Open()
                                    _CmdTmp.Connection = _ScnTmp
                                    _CmdTmp.CommandText = "Insert Into 予定テンプレート " & _
                                                          "(テンプレートNo,開始時刻,終了時刻,アイテムNo,開始時動作,開始時動作データ," & _
                                                           "予告時間,終了時動作,終了時動作データ,コメント) " & _
                                                          "Values(@_no,@_tim1,@_tim2,@_itm,@_bgn,@_bgndata," & _
                                                                 "@_mod,@_end,@_enddata,@_comment)"
                                    _CmdTmp.Parameters.Clear()
                                    _CmdTmp.Parameters.Add("@_no", DbType.Int32).Value = _TNo
                                    ' Unlike the schedule rows, template times stay HHMM integers,
                                    ' because the destination template table stores start and end
                                    ' as integers.
                                    _CmdTmp.Parameters.Add("@_tim1", DbType.Int32).Value = _ChgInt(_DrSrc.Item("Time1"))
                                    _CmdTmp.Parameters.Add("@_tim2", DbType.Int32).Value = _ChgInt(_DrSrc.Item("Time2"))
                                    _CmdTmp.Parameters.Add("@_itm", DbType.Int32).Value = _ChgInt(_DrSrc.Item("ItemCd"))
                                    _CmdTmp.Parameters.Add("@_bgn", DbType.Int32).Value = _ChgInt(_DrSrc.Item("BeginScd"))
                                    _CmdTmp.Parameters.Add("@_bgndata", DbType.String).Value = ""
                                    ' The advance-notice time starts at 0, and the TemplateSA
                                    ' stage does not change it. That stage sets only the start and
                                    ' end action data.
                                    _CmdTmp.Parameters.Add("@_mod", DbType.Int32).Value = 0
                                    _CmdTmp.Parameters.Add("@_end", DbType.Int32).Value = _ChgInt(_DrSrc.Item("EndScd"))
                                    _CmdTmp.Parameters.Add("@_enddata", DbType.String).Value = ""
                                    _CmdTmp.Parameters.Add("@_comment", DbType.String).Value = _ChgStr(_DrSrc.Item("Remark"))
                                    _CmdTmp.ExecuteNonQuery()

                                    ' 予定データの終了
                                    _ScnTmp.Dispose()
                                End Using
                            End Using
                        Loop
                    End Using

                    ' 変換元データベースCLOSE
                    _ScnSrc.Dispose()

                End Using
            End Using
            _L_メッセージ.Text = "予定テンプレートの変換が終了しました"
            Application.DoEvents()

            ' メモテンプレート
            _Cnt = 0
            ' _PrvDt is set to today's date before the loop. If the first template memo's YMD
            ' happens to equal it, no reset happens, but _Cnt is already 0, so the numbering still
            ' begins at 1.
            _PrvDt = Today
            Using _ScnSrc As New SQLiteConnection(_DBStrSrc)
                Using _CmdSrc As New SQLiteCommand

                    ' 変換元データベースOPEN
                    _ScnSrc.Open()
                    _CmdSrc.Connection = _ScnSrc
                    ' Memo numbers are assigned per template date in YMD, Remark order, in the
                    ' same way as the ordinary memos above.
                    _CmdSrc.CommandText = "Select * From TemplateData2 Order By YMD,Remark"

                    ' 取込みループ
                    Using _DrMmr As SQLiteDataReader = _CmdSrc.ExecuteReader()
                        ' The date break works on the raw YMD date, which maps one to one onto the
                        ' template number derived just below, so each template's memos are
                        ' numbered from 1.
                        Do While _DrMmr.Read

                            ' 前回YMDと異なる場合はMemoNoをクリア
                            If _ChgDate(_DrMmr.Item("YMD")) <> _PrvDt Then
                                _Cnt = 0
                            End If
                            _PrvDt = _ChgDate(_DrMmr.Item("YMD"))
                            ' This row's memo number within its template date.
                            _Cnt += 1

                            ' テンプレートNoの算出
                            _TNo = CInt(DateDiff(DateInterval.Day, DateValue("1900/01/01"), _ChgDate(_DrMmr.Item("YMD")), _
                                                 FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) + 1

                            ' データ（変換先）
                            Using _ScnMemo As New SQLiteConnection(_DBStrDst)
                                Using _CmdMemo As New SQLiteCommand

                                    ' 変換先DB OPEN
                                    _ScnMemo.Open()
                                    _CmdMemo.Connection = _ScnMemo
                                    _CmdMemo.CommandText = "Insert Into メモテンプレート " & _
                                                           "(テンプレートNo,メモNo,メモ,データ) " & _
                                                           "Values(@_no,@_memono,@_memo,@_sub)"
                                    _CmdMemo.Parameters.Clear()
                                    ' The same day-count template number as the template master,
                                    ' which links the memo to its template.
                                    _CmdMemo.Parameters.Add("@_no", DbType.Int32).Value = _TNo
                                    _CmdMemo.Parameters.Add("@_memono", DbType.Int32).Value = _Cnt
                                    _CmdMemo.Parameters.Add("@_memo", DbType.String).Value = _ChgStr(_DrMmr.Item("Remark"))
                                    _CmdMemo.Parameters.Add("@_sub", DbType.String).Value = ""
                                    _CmdMemo.ExecuteNonQuery()

                                    ' データDBの終了
                                    _ScnMemo.Dispose()
                                End Using
                            End Using
                        Loop
                    End Using

                    ' 変換元データベースCLOSE
                    _ScnSrc.Dispose()

                End Using
            End Using
            _L_メッセージ.Text = "メモテンプレートの変換が終了しました"
            Application.DoEvents()

            ' 予定テンプレート動作
            Using _ScnSrc As New SQLiteConnection(_DBStrSrc)
                Using _CmdSrc As New SQLiteCommand

                    ' 変換元データベースOPEN
                    _ScnSrc.Open()
                    _CmdSrc.Connection = _ScnSrc
                    ' Rows are processed by template date and start time, which are the two values
                    ' used to find the template row to update.
                    _CmdSrc.CommandText = "Select * From TemplateSA Order By YMD,Time1"

                    ' 取込みループ
                    Using _DrSrc As SQLiteDataReader = _CmdSrc.ExecuteReader()
                        ' The same day-count formula links each action row to the template
                        ' schedule rows inserted above.
                        Do While _DrSrc.Read

                            ' テンプレートNoの算出
                            _TNo = CInt(DateDiff(DateInterval.Day, DateValue("1900/01/01"), _ChgDate(_DrSrc.Item("YMD")), _
                                                 FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) + 1

                            ' 予定データ（変換先）
                            Using _ScnTmp As New SQLiteConnection(_DBStrDst)
                                Using _CmdTmp As New SQLiteCommand

                                    ' 変換先DB OPEN
                                    _ScnTmp.Open()
                                    ' CommandText is chosen per row and the parameters are added
                                    ' afterwards. The same three parameter names serve both
                                    ' statements.
                                    _CmdTmp.Connection = _ScnTmp

                                    ' 開始・終了動作区分で処理分岐
                                    If _ChgInt(_DrSrc.Item("Begin_End")) = 1 Then       ' 開始動作の場合

                                        ' The target template row is found by template number and
                                        ' HHMM start time. Every template row with that start is
                                        ' updated, and none is updated if no row matches.
                                        _CmdTmp.CommandText = "Update 予定テンプレート Set 開始時動作データ=@_data Where テンプレートNo=@_no And 開始時刻=@_tm1"

                                    Else        ' 終了動作の場合

                                        _CmdTmp.CommandText = "Update 予定テンプレート Set 終了時動作データ=@_data Where テンプレートNo=@_no And 開始時刻=@_tm1"

                                    End If
                                    _CmdTmp.Parameters.Clear()
                                    _CmdTmp.Parameters.Add("@_no", DbType.Int32).Value = _TNo
                                    _CmdTmp.Parameters.Add("@_tm1", DbType.Int32).Value = _ChgInt(_DrSrc.Item("Time1"))
                                    ' ActData is stored as text for both start and end actions.
                                    ' Unlike the schedule stage, no numeric branch exists here for
                                    ' advance-notice times.
                                    _CmdTmp.Parameters.Add("@_data", DbType.String).Value = _ChgStr(_DrSrc.Item("ActData"))
                                    _CmdTmp.ExecuteNonQuery()

                                    ' 予定データDBの終了
                                    _ScnTmp.Dispose()
                                End Using
                            End Using
                        Loop
                    End Using

                    ' 変換元データベースCLOSE
                    _ScnSrc.Dispose()

                End Using
            End Using
            ' This repaint is the last progress message. Reaching it means every stage completed
            ' without throwing.
            _L_メッセージ.Text = "動作テンプレートの変換が終了しました"
            Application.DoEvents()

            ' バックアップへコピー
            If _OldVer = 0 Then
                ' ver6以前の場合ファイル名としてOzScheduler5.sqliteにする。
                File.Move(_MyPath & "\OzScheduler.sqlite", _MyPath & "\BackUp\OzScheduler5_" & Now.ToString("yyMMdd_HHmmss") & ".sqlite")
            ElseIf _OldVer = 5 Then
                ' The file is moved only after every stage has succeeded. Its absence then steers
                ' the next launch to an older file or to text-only mode. The unnumbered file is
                ' filed under the version-5 backup prefix. If the BackUp folder is missing, the
                ' move throws, the handler logs it, and the source stays in place.
                File.Move(_MyPath & "\OzScheduler5.sqlite", _MyPath & "\BackUp\OzScheduler5_" & Now.ToString("yyMMdd_HHmmss") & ".sqlite")
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' -------------------------------------  6データコンバート
    '   Arg     : Non
    '   Return  : Non
    ' ----------------------------------------------------
    Public Sub _CvtData6()
        ' The version-6 tables already have the destination's names and columns, so values are
        ' copied with only type normalisation. No time arithmetic, template renumbering or
        ' separate action stage is needed, because the action data already sits in the row
        ' columns. The stages run in a fixed order, and an exception skips the remaining stages
        ' and the file move.
        Try

            ' アイテムマスター（変換元）
            Using _ScnSrc As New SQLiteConnection(_DBStrSrc)
                Using _CmdSrc As New SQLiteCommand

                    ' 変換元データベースOPEN
                    _ScnSrc.Open()
                    _CmdSrc.Connection = _ScnSrc
                    ' Ordering by item number copies the masters in key order. The values
                    ' themselves are unchanged, so schedule rows keep pointing at the same items.
                    _CmdSrc.CommandText = "Select * From アイテムマスター  Order By アイテムNo"

                    ' 取込みループ
                    Using _DrSrc As SQLiteDataReader = _CmdSrc.ExecuteReader()
                        Do While _DrSrc.Read

                            ' アイテムマスター（変換先）
                            Using _ScnMmr As New SQLiteConnection(_DBStrDst)
                                Using _CmdMmr As New SQLiteCommand

                                    ' 変換先DB OPEN
                                    _ScnMmr.Open()
                                    _CmdMmr.Connection = _ScnMmr
                                    ' The two auxiliary-data columns are left out of this insert,
                                    ' so they get whatever the destination table supplies for
                                    ' omitted columns.
                                    _CmdMmr.CommandText = "Insert Into アイテムマスター " & _
                                                          "(アイテムNo,アイテム名,背景色,文字色,有効,読みがな) " & _
                                                          "Values(@_no,@_nm,@_bcol,@_fcol,@_enb,@_kana)"
                                    _CmdMmr.Parameters.Clear()
                                    _CmdMmr.Parameters.Add("@_no", DbType.Int32).Value = _ChgInt(_DrSrc.Item("アイテムNo"))
                                    _CmdMmr.Parameters.Add("@_nm", DbType.String).Value = _ChgStr(_DrSrc.Item("アイテム名"))
                                    _CmdMmr.Parameters.Add("@_bcol", DbType.String).Value = _ChgStr(_DrSrc.Item("背景色"))
                                    _CmdMmr.Parameters.Add("@_fcol", DbType.String).Value = _ChgStr(_DrSrc.Item("文字色"))
                                    _CmdMmr.Parameters.Add("@_enb", DbType.Boolean).Value = _ChgBool(_DrSrc.Item("有効"))
                                    _CmdMmr.Parameters.Add("@_kana", DbType.String).Value = _ChgStr(_DrSrc.Item("読みがな"))
                                    _CmdMmr.ExecuteNonQuery()

                                    ' アイテムマスターの終了
                                    _ScnMmr.Dispose()
                                End Using
                            End Using

                        Loop
                    End Using

                    ' 変換元データベースCLOSE
                    _ScnSrc.Dispose()

                End Using
            End Using
            _L_メッセージ.Text = "アイテムマスターの変換が終了しました"
            ' Refresh forces an immediate repaint of the form. Unlike DoEvents in the version-5
            ' path, it does not process other queued input.
            Me.Refresh()

            ' 予定データ
            Using _ScnSrc As New SQLiteConnection(_DBStrSrc)
                Using _CmdSrc As New SQLiteCommand

                    ' 変換元データベースOPEN
                    _ScnSrc.Open()
                    _CmdSrc.Connection = _ScnSrc
                    ' Start and end times are real date-times in this layout, so they are copied
                    ' directly.
                    _CmdSrc.CommandText = "Select * From 予定データ Order By 開始日時,終了日時"

                    ' 取込みループ
                    Using _DrSrc As SQLiteDataReader = _CmdSrc.ExecuteReader()
                        Do While _DrSrc.Read

                            ' 予定データ（変換先）
                            Using _Scn As New SQLiteConnection(_DBStrDst)
                                Using _Cmd As New SQLiteCommand

                                    ' 変換先DB OPEN
                                    _Scn.Open()
                                    _Cmd.Connection = _Scn
                                    _Cmd.CommandText = "Insert Into 予定データ " & _
                                                       "(開始日時,終了日時,アイテムNo,開始時動作,開始時動作データ," & _
                                                        "予告時間,終了時動作,終了時動作データ,コメント,アイテム補助データ) " & _
                                                       "Values(@_dttm1,@_dttm2,@_item,@_bgn,@_bgndata," & _
                                                              "@_mod,@_end,@_enddata,@_comment,@_sub)"
                                    _Cmd.Parameters.Clear()
                                    ' A start that is not a Date object becomes 1900/01/01 at
                                    ' midnight through _ChgDate, instead of failing the insert.
                                    _Cmd.Parameters.Add("@_dttm1", DbType.DateTime).Value = _ChgDate(_DrSrc.Item("開始日時"))
                                    _Cmd.Parameters.Add("@_dttm2", DbType.DateTime).Value = _ChgDate(_DrSrc.Item("終了日時"))
                                    _Cmd.Parameters.Add("@_item", DbType.Int32).Value = _ChgInt(_DrSrc.Item("アイテムNo"))
                                    _Cmd.Parameters.Add("@_bgn", DbType.Int32).Value = _ChgInt(_DrSrc.Item("開始時動作"))
                                    ' Start and end action data already exist as columns in
                                    ' version 6, so the SpecialAction-style update pass of the
                                    ' version-5 path is not needed.
                                    _Cmd.Parameters.Add("@_bgndata", DbType.String).Value = _ChgStr(_DrSrc.Item("開始時動作データ"))
                                    _Cmd.Parameters.Add("@_mod", DbType.Int32).Value = _ChgInt(_DrSrc.Item("予告時間"))
                                    _Cmd.Parameters.Add("@_end", DbType.Int32).Value = _ChgInt(_DrSrc.Item("終了時動作"))
                                    _Cmd.Parameters.Add("@_enddata", DbType.String).Value = _ChgStr(_DrSrc.Item("終了時動作データ"))
                                    _Cmd.Parameters.Add("@_comment", DbType.String).Value = _ChgStr(_DrSrc.Item("コメント"))
                                    ' Version 6 has no item auxiliary data column for schedule
                                    ' rows, so an empty string is written here.
                                    _Cmd.Parameters.Add("@_sub", DbType.String).Value = ""
                                    _Cmd.ExecuteNonQuery()

                                    ' 予定データDBの終了
                                    _Scn.Dispose()
                                End Using
                            End Using

                        Loop
                    End Using

                    ' 変換元データベースCLOSE
                    _ScnSrc.Dispose()

                End Using
            End Using
            _L_メッセージ.Text = "予定データの変換が終了しました"
            Me.Refresh()

            ' メモデータ
            _Cnt = 0
            Using _ScnSrc As New SQLiteConnection(_DBStrSrc)
                Using _CmdSrc As New SQLiteCommand

                    ' 変換元データベースOPEN
                    _ScnSrc.Open()
                    _CmdSrc.Connection = _ScnSrc
                    ' Memos are read in date and memo-number order. Their numbers are copied
                    ' rather than recalculated, so _Cnt is not used in this loop.
                    _CmdSrc.CommandText = "Select * From メモデータ Order By 開始日,メモNo"

                    ' 取込みループ
                    Using _DrMmr As SQLiteDataReader = _CmdSrc.ExecuteReader()
                        Do While _DrMmr.Read

                            ' データ（変換先）
                            Using _ScnMemo As New SQLiteConnection(_DBStrDst)
                                Using _CmdMemo As New SQLiteCommand

                                    ' 変換先DB OPEN
                                    _ScnMemo.Open()
                                    _CmdMemo.Connection = _ScnMemo
                                    _CmdMemo.CommandText = "Insert Into メモデータ " & _
                                                           "(開始日,終了日,メモNo,メモ,データ) " & _
                                                           "Values(@_dt1,@_dt2,@_memono,@_memo,@_sub)"
                                    _CmdMemo.Parameters.Clear()
                                    ' Version-6 memos already carry separate start and end dates,
                                    ' so multi-day memos keep their span.
                                    _CmdMemo.Parameters.Add("@_dt1", DbType.Date).Value = _ChgDate(_DrMmr.Item("開始日"))
                                    _CmdMemo.Parameters.Add("@_dt2", DbType.Date).Value = _ChgDate(_DrMmr.Item("終了日"))
                                    _CmdMemo.Parameters.Add("@_memono", DbType.Int32).Value = _ChgInt(_DrMmr.Item("メモNo"))
                                    _CmdMemo.Parameters.Add("@_memo", DbType.String).Value = _ChgStr(_DrMmr.Item("メモ"))
                                    ' The extra data column exists in version 6 and is copied
                                    ' through _ChgStr. A null becomes an empty string.
                                    _CmdMemo.Parameters.Add("@_sub", DbType.String).Value = _ChgStr(_DrMmr.Item("データ"))
                                    _CmdMemo.ExecuteNonQuery()

                                    ' 予定データDBの終了
                                    _ScnMemo.Dispose()
                                End Using
                            End Using

                        Loop
                    End Using

                    ' 変換元データベースCLOSE
                    _ScnSrc.Dispose()

                End Using
            End Using
            _L_メッセージ.Text = "メモデータの変換が終了しました"
            Me.Refresh()

            ' テンプレートマスター
            Using _ScnSrc As New SQLiteConnection(_DBStrSrc)
                Using _CmdSrc As New SQLiteCommand

                    ' 変換元データベースOPEN
                    _ScnSrc.Open()
                    _CmdSrc.Connection = _ScnSrc
                    ' Template numbers already exist in this layout, so no day-count derivation is
                    ' needed.
                    _CmdSrc.CommandText = "Select * From テンプレートマスター  Order By テンプレートNo"

                    ' 取込みループ
                    Using _DrSrc As SQLiteDataReader = _CmdSrc.ExecuteReader()
                        Do While _DrSrc.Read

                            ' テンプレートマスター（変換先）
                            Using _ScnTmpMst As New SQLiteConnection(_DBStrDst)
                                Using _CmdTmpMst As New SQLiteCommand

                                    ' 変換先DB OPEN
                                    _ScnTmpMst.Open()
                                    _CmdTmpMst.Connection = _ScnTmpMst
                                    _CmdTmpMst.CommandText = "Insert Into テンプレートマスター " & _
                                                          "(テンプレートNo,省略時,テンプレート名) " & _
                                                          "Values(@_id,@_dft,@_nam)"
                                    _CmdTmpMst.Parameters.Clear()
                                    ' The template number is copied as it is, keeping the links
                                    ' from the template schedule and template memo rows that are
                                    ' copied below.
                                    _CmdTmpMst.Parameters.Add("@_id", DbType.Int32).Value = _ChgInt(_DrSrc.Item("テンプレートNo"))
                                    _CmdTmpMst.Parameters.Add("@_dft", DbType.Boolean).Value = _ChgBool(_DrSrc.Item("省略時"))
                                    _CmdTmpMst.Parameters.Add("@_nam", DbType.String).Value = _ChgStr(_DrSrc.Item("テンプレート名"))
                                    _CmdTmpMst.ExecuteNonQuery()

                                    ' テンプレートマスターの終了
                                    _ScnTmpMst.Dispose()
                                End Using
                            End Using

                        Loop
                    End Using

                    ' 変換元データベースCLOSE
                    _ScnSrc.Dispose()

                End Using
            End Using
            _L_メッセージ.Text = "テンプレートマスターの変換が終了しました"
            Me.Refresh()

            ' 予定テンプレート
            Using _ScnSrc As New SQLiteConnection(_DBStrSrc)
                Using _CmdSrc As New SQLiteCommand

                    ' 変換元データベースOPEN
                    _ScnSrc.Open()
                    _CmdSrc.Connection = _ScnSrc
                    ' Template schedule rows are copied in template, start and end order. Start
                    ' and end stay HHMM integers, as in the destination.
                    _CmdSrc.CommandText = "Select * From 予定テンプレート Order By テンプレートNo,開始時刻,終了時刻"

                    ' 取込みループ
                    Using _DrSrc As SQLiteDataReader = _CmdSrc.ExecuteReader()
                        Do While _DrSrc.Read

                            ' テンプレートNoの算出
                            _TNo = _ChgInt(_DrSrc.Item("テンプレートNo"))

                            ' 予定データ（変換先）
                            Using _ScnTmp As New SQLiteConnection(_DBStrDst)
                                Using _CmdTmp As New SQLiteCommand

                                    ' 変換先DB OPEN
                                    _ScnTmp.Open()
                                    _CmdTmp.Connection = _ScnTmp
                                    _CmdTmp.CommandText = "Insert Into 予定テンプレート " & _
                                                          "(テンプレートNo,開始時刻,終了時刻,アイテムNo,開始時動作,開始時動作データ," & _
                                                           "予告時間,終了時動作,終了時動作データ,コメント) " & _
                                                          "Values(@_no,@_tim1,@_tim2,@_itm,@_bgn,@_bgndata," & _
                                                                 "@_mod,@_end,@_enddata,@_comment)"
                                    _CmdTmp.Parameters.Clear()
                                    _CmdTmp.Parameters.Add("@_no", DbType.Int32).Value = _ChgInt(_DrSrc.Item("テンプレートNo"))
                                    ' The HHMM start time is copied as an integer. A null becomes
                                    ' 0, which reads as midnight.
                                    _CmdTmp.Parameters.Add("@_tim1", DbType.Int32).Value = _ChgInt(_DrSrc.Item("開始時刻"))
                                    _CmdTmp.Parameters.Add("@_tim2", DbType.Int32).Value = _ChgInt(_DrSrc.Item("終了時刻"))
                                    _CmdTmp.Parameters.Add("@_itm", DbType.Int32).Value = _ChgInt(_DrSrc.Item("アイテムNo"))
                                    _CmdTmp.Parameters.Add("@_bgn", DbType.Int32).Value = _ChgInt(_DrSrc.Item("開始時動作"))
                                    _CmdTmp.Parameters.Add("@_bgndata", DbType.String).Value = _ChgStr(_DrSrc.Item("開始時動作データ"))
                                    ' The advance-notice time is copied from the source here,
                                    ' whereas the version-5 path always writes 0 for template
                                    ' rows.
                                    _CmdTmp.Parameters.Add("@_mod", DbType.Int32).Value = _ChgInt(_DrSrc.Item("予告時間"))
                                    _CmdTmp.Parameters.Add("@_end", DbType.Int32).Value = _ChgInt(_DrSrc.Item("終了時動作"))
                                    _CmdTmp.Parameters.Add("@_enddata", DbType.String).Value = _ChgStr(_DrSrc.Item("終了時動作データ"))
                                    _CmdTmp.Parameters.Add("@_comment", DbType.String).Value = _ChgStr(_DrSrc.Item("コメント"))
                                    _CmdTmp.ExecuteNonQuery()

                                    ' 予定データの終了
                                    _ScnTmp.Dispose()
                                End Using
                            End Using
                        Loop
                    End Using

                    ' 変換元データベースCLOSE
                    _ScnSrc.Dispose()

                End Using
            End Using
            _L_メッセージ.Text = "予定テンプレートの変換が終了しました"
            Me.Refresh()

            ' メモテンプレート
            _Cnt = 0
            _PrvDt = Today
            Using _ScnSrc As New SQLiteConnection(_DBStrSrc)
                Using _CmdSrc As New SQLiteCommand

                    ' 変換元データベースOPEN
                    _ScnSrc.Open()
                    _CmdSrc.Connection = _ScnSrc
                    ' Template memos keep their own numbers, so the _Cnt and _PrvDt values set
                    ' just before this loop do not affect what is written.
                    _CmdSrc.CommandText = "Select * From メモテンプレート Order By テンプレートNo,メモNo"

                    ' 取込みループ
                    Using _DrMmr As SQLiteDataReader = _CmdSrc.ExecuteReader()
                        Do While _DrMmr.Read

                            ' データ（変換先）
                            Using _ScnMemo As New SQLiteConnection(_DBStrDst)
                                Using _CmdMemo As New SQLiteCommand

                                    ' 変換先DB OPEN
                                    _ScnMemo.Open()
                                    _CmdMemo.Connection = _ScnMemo
                                    _CmdMemo.CommandText = "Insert Into メモテンプレート " & _
                                                           "(テンプレートNo,メモNo,メモ,データ) " & _
                                                           "Values(@_no,@_memono,@_memo,@_sub)"
                                    _CmdMemo.Parameters.Clear()
                                    ' The template number and memo number pair is copied unchanged
                                    ' from the source row.
                                    _CmdMemo.Parameters.Add("@_no", DbType.Int32).Value = _ChgInt(_DrMmr.Item("テンプレートNo"))
                                    _CmdMemo.Parameters.Add("@_memono", DbType.Int32).Value = _ChgInt(_DrMmr.Item("メモNo"))
                                    _CmdMemo.Parameters.Add("@_memo", DbType.String).Value = _ChgStr(_DrMmr.Item("メモ"))
                                    _CmdMemo.Parameters.Add("@_sub", DbType.String).Value = _ChgStr(_DrMmr.Item("データ"))
                                    _CmdMemo.ExecuteNonQuery()

                                    ' データDBの終了
                                    _ScnMemo.Dispose()
                                End Using
                            End Using
                        Loop
                    End Using

                    ' 変換元データベースCLOSE
                    _ScnSrc.Dispose()

                End Using
            End Using
            _L_メッセージ.Text = "メモテンプレートの変換が終了しました"
            Me.Refresh()

            ' バックアップへコピー
            File.Move(_MyPath & "\OzScheduler6.sqlite", _MyPath & "\BackUp\OzScheduler6_" & Now.ToString("yyMMdd_HHmmss") & ".sqlite")

        Catch ex As Exception
            ' A failed move, for example when the BackUp folder is missing, lands here after every
            ' table has been copied. The version-6 file then remains, so the next launch selects
            ' it again and _MstClr empties the tables before converting again.
            _LogOut(ex)
        End Try
    End Sub

    ' -------------------------------------  休日テキストファイル読込
    '   Arg     : Non
    '   Return  : Non
    ' ----------------------------------------------------
    Public Sub _CvtHoliD()
        ' Replaces the holiday table from a text file in code page 932. Each usable line has a
        ' date in its first ten characters and the name from the twelfth character onward. When
        ' the file is absent, the table is left untouched.
        Try
            ' 休日ファイルチェック
            If Not File.Exists(_MyPath & "\Holiday.txt") Then Return

            ' 休日マスタをクリアする
            Using _ScnMmr As New SQLiteConnection(_DBStrDst)
                Using _CmdMmr As New SQLiteCommand
                    _ScnMmr.Open()
                    _CmdMmr.Connection = _ScnMmr
                    ' The table is cleared before any line is read. A parse error part way through
                    ' therefore leaves only the holidays inserted before the failing line.
                    _CmdMmr.CommandText = "Delete From 休日マスター"
                    _CmdMmr.ExecuteNonQuery()
                    _ScnMmr.Dispose()
                End Using
            End Using

            ' txtファイル取込
            Using sr As New StreamReader(_MyPath & "\Holiday.txt", Encoding.GetEncoding(932))
                ' Per-line work buffers for the trimmed line, its date part and its name part.
                Dim _Line As String
                Dim _Dt As String
                Dim _Nam As String

                ' 休日マスタへ書き込み
                Do While sr.Peek() >= 0

                    ' 行読込み
                    _Line = Trim(sr.ReadLine())
                    ' Thirteen is the shortest length that still holds the ten-character date, one
                    ' separator and at least two characters of name. Shorter lines are skipped
                    ' silently rather than rejected.
                    If _Line = "" OrElse _Line.Length < 13 Then Continue Do

                    ' 日付を取得
                    _Dt = Trim(_Line.Substring(0, 10))

                    ' 休日名を取得
                    _Nam = Trim(_Line.Substring(11))

                    ' 書込
                    Using _ScnMmr As New SQLiteConnection(_DBStrDst)
                        Using _CmdMmr As New SQLiteCommand
                            _ScnMmr.Open()
                            _CmdMmr.Connection = _ScnMmr
                            _CmdMmr.CommandText = "Insert Into 休日マスター (日付,名称) Values(@_dt,@_name)"
                            _CmdMmr.Parameters.Clear()
                            ' DateValue parses the ten-character text with the current culture's
                            ' rules. Text it cannot parse throws, which stops the whole import and
                            ' leaves the file unmoved.
                            _CmdMmr.Parameters.Add("@_dt", DbType.Date).Value = DateValue(_Dt)
                            _CmdMmr.Parameters.Add("@_name", DbType.String).Value = _Nam
                            _CmdMmr.ExecuteNonQuery()
                            _ScnMmr.Dispose()
                        End Using
                    End Using
                Loop
            End Using

            ' バックアップへコピー
            File.Move(_MyPath & "\Holiday.txt", _MyPath & "\BackUp\Holiday_" & Now.ToString("yyMMdd_HHmmss") & ".txt")

            ' Reached only after the file has been moved to BackUp. A failed move skips this
            ' message and goes to the handler.
            _L_メッセージ.Text = "<Holiday.txt>の取込みが終了しました"
            Application.DoEvents()
        Catch ex As Exception
            ' Any read, parse, insert or move error ends the import here, and only the exception
            ' text is kept, in Err.log.
            _LogOut(ex)
        End Try
    End Sub

    ' -------------------------------------  記念日テキストファイル読込
    '   Arg     : Non
    '   Return  : Non
    ' ----------------------------------------------------
    Public Sub _CvtSplD()
        ' Replaces the special-day table from a text file in code page 932. Each line holds a
        ' five-character MM/DD field, a separator, and then a name with an optional reading after
        ' a vertical bar. When the file is absent, the table is left untouched.
        Try
            ' 記念日データファイルチェック
            If Not File.Exists(_MyPath & "\Specialday.txt") Then Return

            ' 記念日マスタをクリアする
            Using _ScnMmr As New SQLiteConnection(_DBStrDst)
                Using _CmdMmr As New SQLiteCommand
                    _ScnMmr.Open()
                    _CmdMmr.Connection = _ScnMmr
                    _CmdMmr.CommandText = "Delete From 記念日マスター"
                    _CmdMmr.ExecuteNonQuery()
                    _ScnMmr.Dispose()
                End Using
            End Using

            ' txtファイル取込
            Using sr As New StreamReader(_MyPath & "\Specialday.txt", Encoding.GetEncoding(932))
                Dim _Line As String
                Dim _Dt As String
                Dim _Nam As String
                Dim _Yomi As String

                ' 記念日マスタへ書き込み
                Do While sr.Peek() >= 0

                    ' 行読込み
                    _Line = Trim(sr.ReadLine())
                    ' Six characters is the least that holds the five-character date and its
                    ' separator. Lines with nothing after the separator still pass and get an
                    ' empty name.
                    If _Line = "" OrElse _Line.Length < 6 Then Continue Do

                    ' 日付を取得
                    _Dt = Trim(_Line.Substring(0, 5).Replace("/", ""))

                    ' 記念日名を取得
                    _Nam = Trim(_Line.Substring(6))

                    ' 読みがなを取得
                    If _Nam.Contains("|") Then
                        ' The text is split at the first vertical bar only. Anything after it,
                        ' including further bars, becomes the reading.
                        _Yomi = _Nam.Substring(_Nam.IndexOf("|") + 1)
                        _Nam = _Nam.Substring(0, _Nam.IndexOf("|"))
                    Else
                        ' Without a bar, the whole text after the separator is the name and the
                        ' reading is empty.
                        _Yomi = ""
                    End If

                    ' 書込
                    Using _ScnMmr As New SQLiteConnection(_DBStrDst)
                        Using _CmdMmr As New SQLiteCommand
                            _ScnMmr.Open()
                            _CmdMmr.Connection = _ScnMmr
                            _CmdMmr.CommandText = "Insert Into 記念日マスター (日付,名称,読み) Values(@_dt,@_name,@_yomi)"
                            _CmdMmr.Parameters.Clear()
                            ' The MMDD digits are stored as an integer. A field that is not
                            ' numeric becomes 0 through _ChgInt instead of throwing.
                            _CmdMmr.Parameters.Add("@_dt", DbType.Int32).Value = _ChgInt(_Dt)
                            _CmdMmr.Parameters.Add("@_name", DbType.String).Value = _Nam
                            _CmdMmr.Parameters.Add("@_yomi", DbType.String).Value = _Yomi
                            _CmdMmr.ExecuteNonQuery()
                            _ScnMmr.Dispose()
                        End Using
                    End Using
                Loop
            End Using

            ' バックアップへコピー
            File.Move(_MyPath & "\Specialday.txt", _MyPath & "\BackUp\Specialday_" & Now.ToString("yyMMdd_HHmmss") & ".txt")

            ' Reached only after the move to BackUp has succeeded.
            _L_メッセージ.Text = "<Specialday.txt>の取込みが終了しました"
            Application.DoEvents()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' -------------------------------------  固定タスクテキストファイル読込
    '   Arg     : Non
    '   Return  : Non
    ' ----------------------------------------------------
    Public Sub _CvtTask()
        ' Replaces the fixed-task table from a key=value text file in code page 932 that groups
        ' settings between "[set" and "[end of set" lines. Values gathered between those markers
        ' are written as one row when the end marker is read. Lists are deduplicated and joined
        ' with commas. The file is moved to BackUp only when the whole parse succeeds.
        Try

            ' 固定タスク取込ファイルが無ければ終了
            If Not File.Exists(_MyPath & "\LorriVan_Alarm.txt") AndAlso Not File.Exists(_MyPath & "\LorriVan_Task.txt") Then Return

            ' Alarmファイルの場合はリネーム
            If File.Exists(_MyPath & "\LorriVan_Alarm.txt") AndAlso Not File.Exists(_MyPath & "\LorriVan_Task.txt") Then
                ' The Alarm file is renamed only when no Task file exists. When both exist, the
                ' Task file is imported and the Alarm file stays where it is.
                File.Move(_MyPath & "\LorriVan_Alarm.txt", _MyPath & "\LorriVan_Task.txt")
            End If

            ' 処理対象データがない場合、処理を終了する
            If Not File.Exists(_MyPath & "\LorriVan_Task.txt") Then Return

            ' 固定タスクテーブルをクリア
            Using _Scn As New SQLiteConnection(_DBStrDst)
                Using _Cmd As New SQLiteCommand
                    _Scn.Open()
                    _Cmd.Connection = _Scn
                    ' The table is cleared only once a Task file is known to exist. A parse
                    ' failure later leaves just the rows inserted before it.
                    _Cmd.CommandText = "Delete From 固定タスク"
                    _Cmd.ExecuteNonQuery()
                    _Scn.Dispose()
                End Using
            End Using

            ' 固定タスクファイルを読込む
            Dim _Key As String                  ' Key
            ' Key and value are both cleared at the start of each line, so a skipped line never
            ' leaves an old value behind.
            Dim _KeyVal As String               ' KeyVal
            ' A counter of every non-blank line, not of tasks. It supplies both the task name and
            ' the task number, as described at the start and end markers.
            Dim _ID As Integer                  ' タスクID

            ' These values are reset at each [set line, so a set that omits a key starts from zero,
            ' False, an empty string or an empty list.
            Dim _Act As Integer                 ' 処理
            Dim _ActData As String              ' 処理データ
            Dim _Time As Integer                ' 実行時間
            Dim _Holi As Boolean                ' 休日スキップ
            Dim _NHoli As Boolean               ' 平日スキップ
            Dim _Last As Boolean                ' 月末処理
            Dim _Dow As Boolean                 ' 曜日使用
            Dim _Day As Boolean                 ' 日付使用
            Dim _Enb As Boolean                 ' 有効

            ' Days-of-week list for the current set, filled by the "day of week" key.
            Dim _Dow_Lst As List(Of Integer)    ' 曜日のリスト
            ' List of week-of-month numbers, filled by the "day of week num" key and stored in the
            ' weekly data column.
            Dim _DowNum_Lst As List(Of Integer) ' 第n-曜日のリスト
            ' Days-of-month list, filled by the "days" key and stored in the date data column.
            Dim _Day_Lst As List(Of Integer)    ' 月内週回数のリスト

            Dim _TaskName As String             ' タスク名
            ' Scratch buffer used to join each list into its comma-separated column value.
            Dim _ReWork As String               ' 作業用

            Dim _splStr() As String             ' 分割文字列
            Dim i As Integer                    ' データループ用

            ' The lists are created before the first line, so an end marker that appears before
            ' any "[set" line still finds empty lists instead of Nothing.
            _Dow_Lst = New List(Of Integer)
            _DowNum_Lst = New List(Of Integer)
            _Day_Lst = New List(Of Integer)

            ' The name and action data start as empty strings for the same reason: an early end
            ' marker inserts empty text rather than Nothing.
            _TaskName = ""
            _ActData = ""

            ' task.txt読込み開始
            Using sr As New StreamReader(_MyPath & "\LorriVan_Task.txt", Encoding.GetEncoding(932))

                ' データ取込(改行で一行づつ読込)
                Do While sr.Peek() >= 0

                    ' Declared inside the loop, but assigned on every pass before use.
                    Dim _Line As String
                    Dim _Raw As String

                    ' 一行読込んでトリム、小文字化
                    _Raw = Trim(sr.ReadLine())
                    ' Keys and markers are compared in lower case, so "Enabled" and "ENABLED" both
                    ' match. The original-case text in _Raw is kept for values.
                    _Line = _Raw.ToLower

                    ' 空白行はココで終了
                    If _Line = "" Then Continue Do

                    ' １行ごとに必ず初期化する
                    _Key = ""
                    ' _ID goes up right after this on every non-blank line, whatever its kind. For
                    ' example, a "[set" on the first line, five key lines, and "[end of set" on
                    ' the seventh produce the name タスク1 but the task number 7.
                    _KeyVal = ""

                    ' IDをカウントアップ
                    _ID += 1

                    ' [set ?]行の場合⇒タスクの先頭部分
                    If _Line.StartsWith("[set") Then

                        ' タスク名 を生成
                        _TaskName = "タスク" & _ID.ToString()

                        ' 前のタスクの値を引き継がない
                        _Act = 0 : _ActData = "" : _Time = 0
                        ' The start marker is the only place these values are reset. A second end
                        ' marker without a new start marker inserts another row with the same
                        ' values under a new number.
                        _Holi = False : _NHoli = False : _Last = False : _Dow = False : _Day = False : _Enb = False
                        _Dow_Lst = New List(Of Integer) : _DowNum_Lst = New List(Of Integer) : _Day_Lst = New List(Of Integer)

                        ' [end of set]行の場合⇒タスクの終端部分
                    ElseIf _Line.StartsWith("[end of set") Then

                        ' データをテーブルに書き込み
                        Using _Scn As New SQLiteConnection(_DBStrDst)
                            Using _Cmd As New SQLiteCommand
                                ' Each finished set is written through its own connection and
                                ' committed on its own.
                                _Scn.Open()
                                _Cmd.Connection = _Scn
                                _Cmd.CommandText = _
                                    "Insert Into 固定タスク (" _
                                  & "タスクNo,タスク名,時間,動作,動作データ,休日,平日,月末,曜日,曜日データ,週次データ,日付,日付データ,有効" _
                                  & ") Values(" _
                                  & "@_no,@_name,@_time,@_act,@_actdata,@_holi,@_nholi,@_last,@_dow,@_dowdata,@_wknmdata,@_day,@_daydata,@_enb)"


                                _Cmd.Parameters.Clear()
                                ' The task number is the line count at the end marker, so numbers
                                ' rise in file order but leave gaps.
                                _Cmd.Parameters.Add("@_no", DbType.Int32).Value = _ID
                                ' The name was built from the line count at the "[set" line, so it
                                ' usually differs from the number stored beside it.
                                _Cmd.Parameters.Add("@_name", DbType.String).Value = _TaskName
                                _Cmd.Parameters.Add("@_time", DbType.Int32).Value = _Time
                                _Cmd.Parameters.Add("@_act", DbType.Int32).Value = _Act
                                _Cmd.Parameters.Add("@_actdata", DbType.String).Value = _ActData
                                _Cmd.Parameters.Add("@_holi", DbType.Boolean).Value = _Holi
                                _Cmd.Parameters.Add("@_nholi", DbType.Boolean).Value = _NHoli
                                _Cmd.Parameters.Add("@_last", DbType.Boolean).Value = _Last
                                _Cmd.Parameters.Add("@_dow", DbType.Boolean).Value = _Dow
                                _Cmd.Parameters.Add("@_day", DbType.Boolean).Value = _Day
                                _Cmd.Parameters.Add("@_enb", DbType.Boolean).Value = _Enb

                                ' 曜日データ（リスト ⇒ データ文字列）
                                _ReWork = ""
                                ' The guard also covers an empty list, which is stored as an empty
                                ' string.
                                If _Dow_Lst IsNot Nothing AndAlso _Dow_Lst.Count > 0 Then
                                    For i = 0 To _Dow_Lst.Count - 1
                                        _ReWork &= _Dow_Lst.Item(i).ToString & ","
                                    Next
                                    ' Removes the trailing comma left by the loop. For example,
                                    ' the list 1, 3 builds "1,3," and is stored as "1,3".
                                    _ReWork = _ReWork.Substring(0, _ReWork.Length - 1)
                                End If
                                _Cmd.Parameters.Add("@_dowdata", DbType.String).Value = _ReWork

                                ' 週次データ（リスト ⇒ データ文字列）
                                _ReWork = ""
                                If _DowNum_Lst IsNot Nothing AndAlso _DowNum_Lst.Count > 0 Then
                                    For i = 0 To _DowNum_Lst.Count - 1
                                        _ReWork &= _DowNum_Lst.Item(i).ToString & ","
                                    Next
                                    _ReWork = _ReWork.Substring(0, _ReWork.Length - 1)
                                End If
                                _Cmd.Parameters.Add("@_wknmdata", DbType.String).Value = _ReWork

                                ' 日付データ（リスト ⇒ データ文字列）
                                _ReWork = ""
                                If _Day_Lst IsNot Nothing AndAlso _Day_Lst.Count > 0 Then
                                    For i = 0 To _Day_Lst.Count - 1
                                        _ReWork &= _Day_Lst.Item(i).ToString & ","
                                    Next
                                    _ReWork = _ReWork.Substring(0, _ReWork.Length - 1)
                                End If
                                _Cmd.Parameters.Add("@_daydata", DbType.String).Value = _ReWork


                                ' Only the end marker writes a row. A set without one at the end
                                ' of the file is dropped.
                                _Cmd.ExecuteNonQuery()
                                _Scn.Dispose()
                            End Using
                        End Using

                    Else

                        ' [=]が無い場合は次行へ
                        If _Line.IndexOf("=") = -1 Then Continue Do

                        ' =の左がKey  右がKeyValが取得出来ていない場合次行へ
                        _Key = Trim(_Line.Substring(0, _Line.IndexOf("=")))
                        ' The key comes from the lower-cased line but the value from the raw line,
                        ' so values such as action data keep their original case. Both split at
                        ' the first equals sign, and any later equals signs stay in the value.
                        _KeyVal = Trim(_Raw.Substring(_Raw.IndexOf("=") + 1))
                        ' Lines with an empty key or value are skipped; the key keeps its reset value.
                        If _Key = "" OrElse _KeyVal = "" Then Continue Do

                        ' Keyでデータ分岐
                        Select Case _Key
                            ' CBool accepts text such as "True", "False" or a number. Any other
                            ' text throws, which ends the whole import through the handler.
                            Case "enabled"              ' 有効
                                _Enb = CBool(_KeyVal)

                            Case "start time"          ' 実行時間
                                ' The start time is stored as the integer given. Non-numeric text
                                ' throws and ends the import.
                                _Time = CInt(_KeyVal)

                            Case "holiday"              ' 休日だけ
                                _Holi = CBool(_KeyVal)

                            Case "not holiday"          ' 平日だけ
                                _NHoli = CBool(_KeyVal)

                            Case "last day"             ' 月末
                                _Last = CBool(_KeyVal)

                            Case "use day of week"      ' 曜日を使う
                                _Dow = CBool(_KeyVal)

                            Case "day of week"          ' 曜日
                                ' A fresh list is created for each occurrence of the key, so a
                                ' repeated "day of week" line replaces the earlier list instead of
                                ' adding to it.
                                _Dow_Lst = New List(Of Integer)

                                ' 分割
                                _splStr = _KeyVal.Split(","c)

                                ' データをリストへ書込み
                                For i = 0 To _splStr.Length - 1
                                    ' Duplicates are dropped and first-seen order is kept. For
                                    ' example, "1,3,1" becomes 1 and 3. An empty item between
                                    ' commas makes CInt throw, which ends the import.
                                    If Not _Dow_Lst.Contains(CInt(_splStr(i))) Then
                                        _Dow_Lst.Add(CInt(_splStr(i)))
                                    End If
                                Next

                            Case "day of week num"      ' 第n曜日
                                _DowNum_Lst = New List(Of Integer)

                                ' 分割
                                _splStr = _KeyVal.Split(","c)

                                ' データをリストへ書込み
                                For i = 0 To _splStr.Length - 1
                                    ' Same dedupe rule for week-of-month numbers. For example,
                                    ' "2,2,4" is stored as "2,4".
                                    If Not _DowNum_Lst.Contains(CInt(_splStr(i))) Then
                                        _DowNum_Lst.Add(CInt(_splStr(i)))
                                    End If
                                Next

                            Case "use day"              ' 日付を使う
                                _Day = CBool(_KeyVal)

                            Case "days"                 ' 日付
                                _Day_Lst = New List(Of Integer)

                                ' 分割
                                _splStr = _KeyVal.Split(","c)

                                ' データをリストへ書込み
                                For i = 0 To _splStr.Length - 1
                                    ' Same dedupe rule for days of the month. The values are not
                                    ' range-checked, so any integer is accepted.
                                    If Not _Day_Lst.Contains(CInt(_splStr(i))) Then
                                        _Day_Lst.Add(CInt(_splStr(i)))
                                    End If
                                Next

                            Case "action"               ' 動作
                                _Act = CInt(_KeyVal)
                                ' An action of 0 is stored as 9, so the table never receives 0
                                ' from this key. Only a set with no action line keeps the reset
                                ' value 0.
                                If _Act = 0 Then _Act = 9

                            Case "action data"          ' 動作データ
                                ' The raw-case value is stored as is. Only an empty value is
                                ' excluded, by the skip rule above.
                                _ActData = _KeyVal

                        End Select

                    End If
                Loop

            End Using     ' 固定タスク取込

            ' バックアップへコピー
            File.Move(_MyPath & "\LorriVan_Task.txt", _MyPath & "\BackUp\LorriVan_Task_" & Now.ToString("yyMMdd_HHmmss") & ".txt")

            ' Reached only after the Task file has been moved to BackUp. A renamed Alarm file ends
            ' up there under the Task prefix.
            _L_メッセージ.Text = "<Task.txt>の取込みが終了しました"
            Application.DoEvents()
        Catch ex As Exception
            ' A conversion error on any line stops parsing here and leaves the Task file in place.
            ' The table then holds only the sets completed before that line.
            _LogOut(ex)
        End Try
    End Sub

    ' -------------------------------------  固定メモテキストファイル読込
    '   Arg     : Non
    '   Return  : Non
    ' ----------------------------------------------------
    Public Sub _CvtDftMem()
        ' Replaces the default-memo table with one row per non-blank line of a text file in code
        ' page 932. The file is moved to BackUp afterwards under a name with the timestamp
        ' appended directly.
        Try
            ' デフォルトメモファイルチェック
            If Not File.Exists(_MyPath & "\DefaultMemo.txt") Then Return

            ' デフォルトメモテーブルをクリア
            Using _ScnMmr As New SQLiteConnection(_DBStrDst)
                Using _CmdMmr As New SQLiteCommand
                    _ScnMmr.Open()
                    _CmdMmr.Connection = _ScnMmr
                    ' The table is cleared only when the file exists, so a run without the file
                    ' keeps the existing default memos.
                    _CmdMmr.CommandText = "Delete From デフォルトメモ"
                    _CmdMmr.ExecuteNonQuery()
                    _ScnMmr.Dispose()
                End Using
            End Using

            ' txtファイル取込
            Using sr As New StreamReader(_MyPath & "\DefaultMemo.txt", Encoding.GetEncoding(932))
                Dim _Line As String

                ' デフォルトメモへ書き込み
                Do While sr.Peek() >= 0

                    ' 行読込み
                    _Line = Trim(sr.ReadLine())
                    ' Trimming first means a line of only spaces is skipped, and the stored memo
                    ' never has surrounding blanks.
                    If _Line = "" Then Continue Do

                    ' 書込
                    Using _ScnMmr As New SQLiteConnection(_DBStrDst)
                        Using _CmdMmr As New SQLiteCommand
                            _ScnMmr.Open()
                            _CmdMmr.Connection = _ScnMmr
                            _CmdMmr.CommandText = "Insert Into デフォルトメモ (メモ) Values(@_memo)"
                            _CmdMmr.Parameters.Clear()
                            ' The whole trimmed line is the memo. No separator or field parsing is
                            ' applied.
                            _CmdMmr.Parameters.Add("@_memo", DbType.String).Value = _Line
                            _CmdMmr.ExecuteNonQuery()
                            _ScnMmr.Dispose()
                        End Using
                    End Using
                Loop
            End Using

            ' バックアップへコピー
            File.Move(_MyPath & "\DefaultMemo.txt", _MyPath & "\BackUp\DefaultMemo" & Now.ToString("yyMMdd_HHmmss") & ".txt")

            ' Reached only after the move has succeeded.
            _L_メッセージ.Text = "<DefaultMemo.txt>の取込みが終了しました"
            Application.DoEvents()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' -------------------------------------  Integer変換
    '   Arg     : _Obj      : Object         : 値
    '   Return  : Integer
    ' ----------------------------------------------------
    Public Function _ChgInt(ByVal _Obj As Object) As Integer
        ' Normalises any reader or text value to an Integer, with 0 as the fallback. Types not
        ' listed below, such as DBNull, Decimal or Byte, also return 0.
        Dim _ret As Integer = 0

        Try
            ' A null reference gives 0. A database null arrives as DBNull instead, matches none of
            ' these branches, and also ends at 0.
            If _Obj Is Nothing Then
                _ret = 0

            ElseIf TypeOf _Obj Is String Then
                ' Only numeric text is converted. For example, "12" gives 12, "12.7" rounds to 13,
                ' and "abc" gives 0 without throwing.
                If IsNumeric(_Obj) Then
                    _ret = CInt(_Obj)
                Else
                    _ret = 0
                End If

            ElseIf TypeOf _Obj Is Single OrElse _
                   TypeOf _Obj Is Double OrElse _
                   TypeOf _Obj Is Short Then

                ' CInt rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4.
                _ret = CInt(_Obj)

            ElseIf TypeOf _Obj Is Integer OrElse _
                   TypeOf _Obj Is Long Then

                ' SQLite integer columns usually arrive as Long. A value outside the Integer range
                ' makes CInt throw, which the handler logs before 0 is returned.
                _ret = CInt(_Obj)

            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try

        ' Any exception above has already been logged, and _ret still holds 0 or the value
        ' assigned before the failure.
        Return _ret
    End Function

    ' -------------------------------------  String変換
    '   Arg     : _Obj      : Object         : 値
    '   Return  : String
    ' ----------------------------------------------------
    Public Function _ChgStr(ByVal _Obj As Object) As String
        ' Normalises any value to trimmed text, with an empty string as the fallback.
        Dim _ret As String = ""

        Try
            If _Obj Is Nothing Then
                _ret = ""

            ElseIf TypeOf _Obj Is String Then
                ' Text values are trimmed of leading and trailing spaces.
                _ret = Trim(CStr(_Obj))

            Else
                ' Other types use ToString. A database null gives an empty string, and numbers
                ' give their culture-formatted text.
                _ret = Trim(_Obj.ToString)
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try

        ' The second Trim has no extra effect on text already trimmed. It guarantees that even the
        ' fallback path returns trimmed text.
        Return Trim(_ret)
    End Function

    ' -------------------------------------  Date変換
    '   Arg     : _Obj      : Object         : 値
    '   Return  : Date
    ' ----------------------------------------------------
    Public Function _ChgDate(ByVal _Obj As Object) As Date
        ' The fallback is 1900/01/01 at midnight. This is also the base date of the
        ' template-number formula, so a missing date yields template number 1.
        Dim dts As Date = DateValue("1900/01/01").Date

        Try
            ' Only real Date objects are accepted. Text, numbers and database nulls all return the
            ' fallback date, with no attempt to parse them.
            If TypeOf _Obj Is Date Then
                dts = CDate(_Obj)
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try

        ' The value is returned unchanged, with no time stripped. Callers that add hours to it
        ' expect a date at midnight.
        Return dts
    End Function

    ' -------------------------------------  Boolean変換
    '   Arg     : _Obj      : Object         : 値
    '   Return  : Boolean
    ' ----------------------------------------------------
    Public Function _ChgBool(ByVal _Obj As Object) As Boolean
        ' Defaults to False for anything that is not a Boolean.
        Dim _ret As Boolean = False
        Try
            ' Only real Boolean values count. The integer 1, the text "True" and a database null
            ' all return False.
            If TypeOf _Obj Is Boolean Then
                _ret = CBool(_Obj)
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return _ret
    End Function

    ' -------------------------------------  LogOut
    '   Arg     : _OutEx      : Excption         : 例外
    '   Return  : Non
    ' ----------------------------------------------------
    Public Sub _LogOut(ByVal _OutEx As Exception)
        ' Writes the exception to the debug output and to Err.log in the program folder. It is
        ' called from the catch block of every method in this class.
        Try
            Debug.WriteLine(_OutEx.ToString)
            ' The append flag is False, so each call replaces the file. After a run, Err.log holds
            ' only the most recent exception, with its timestamp.
            Using sw As New StreamWriter(_MyPath & "\Err.log", False, Encoding.GetEncoding(932))
                ' The current time is written first, then the exception's full text, including its
                ' stack trace.
                sw.WriteLine(Now.ToString)
                sw.WriteLine(_OutEx.ToString)
            End Using
        Catch ex As Exception
        End Try
    End Sub

End Class
