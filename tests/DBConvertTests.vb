' DBConvert: 起動して開始を押し、OzScheduler7.sqlite への変換、テキスト取込み、BackUp への移動を見る
<Collection("UI")>
Public Class DBConvertTests

    ''' <summary>プログラム側: Load のラベルを返し、開始を押して終了メッセージを待つ</summary>
    Private Shared Function ClickStart() As String
        ' The converter's window is taken as the first open form, and its first label is read
        ' before Start is clicked, so the returned text is the label as it stood right after
        ' loading.
        Dim f = Application.OpenForms(0)
        Dim msg = f.Controls.OfType(Of Label).First().Text
        ' The click is expected to produce exactly one message, the finish text; any other or
        ' extra message text fails the equality.
        Assert.Equal({"変換が終了しました"}, CloseMsgBoxes(Sub() FindCtl(Of Button)(f, "開始").PerformClick()))
        Return msg
    End Function

    ''' <summary>make(dir) でデータを置いて DBConvert を起動し、開始を押す。check(dst, dir) で結果を見る</summary>
    Private Shared Function Convert(make As Action(Of String), check As Action(Of String, String)) As String
        ' Every run first creates a version 7 database named OzScheduler7.sqlite in the app
        ' folder, then runs the test's own setup; check gets the path of that same file, so its
        ' queries read the converted result.
        Return RunApp("DBConvert.exe", Sub(dir)
                                           MakeV7(Path.Combine(dir, "OzScheduler7.sqlite"))
                                           make(dir)
                                       End Sub, AddressOf ClickStart,
                      Sub(dir) check(Path.Combine(dir, "OzScheduler7.sqlite"), dir))
    End Function

    ''' <summary>
    ''' Directory.GetFiles throws DirectoryNotFoundException when the BackUp folder does not exist,
    ''' so a conversion that moved nothing fails here rather than counting zero.
    ''' </summary>
    Private Shared Function BackUps(dir As String, pattern As String) As Integer
        Return Directory.GetFiles(Path.Combine(dir, "BackUp"), pattern).Length
    End Function

    <Fact>
    Public Sub Version5SourceConvertsEveryTable()
        ' The times 930 and 2400 are HHmm integers; the expectations below show 930 on 12/15 as
        ' 09:30 and the end 2400 rolled over to 2026/12/16 00:00.
        Dim label = Convert(
            Sub(dir) Exec(Path.Combine(dir, "OzScheduler5.sqlite"), V5Schema & "INSERT INTO ItemMaster VALUES (1, '会議', 'Red', 'White', 1, 'かいぎ');
                INSERT INTO ScheData VALUES ('2026-12-15 00:00:00', 930, 2400, 1, 3, 2, '定例');
                INSERT INTO ScheData VALUES ('2026-12-16 00:00:00', 1000, 1100, 1, 0, 0, '別件');
                INSERT INTO SpecialAction VALUES ('2026-12-15 00:00:00', 930, 1, '10');
                INSERT INTO SpecialAction VALUES ('2026-12-15 00:00:00', 930, 1, 'hello');
                INSERT INTO SpecialAction VALUES ('2026-12-15 00:00:00', 930, 2, 'C:\a.exe');
                INSERT INTO ScheData2 VALUES ('2026-12-15 00:00:00', 'A', NULL), ('2026-12-15 00:00:00', 'B', NULL), ('2026-12-16 00:00:00', 'C', NULL);
                INSERT INTO Template VALUES ('1900-01-03 00:00:00', 1, '平日');
                INSERT INTO TemplateData VALUES ('1900-01-03 00:00:00', 800, 900, 1, 3, 0, '朝');
                INSERT INTO TemplateData2 VALUES ('1900-01-03 00:00:00', 'M1');
                INSERT INTO TemplateSA VALUES ('1900-01-03 00:00:00', 800, 1, 'start'), ('1900-01-03 00:00:00', 800, 2, 'end');"),
            Sub(dst, dir)
                ' The v5 item row has six values, but two more fields come back, 0 and empty, and
                ' the flag 1 reads as True.
                Assert.Equal({"1|会議|Red|White|True|かいぎ|0|"}, Rows(dst, "Select * From アイテムマスター"))
                ' The two kind-1 SpecialAction rows for 12/15 09:30 are expected in different
                ' columns: the numeric '10' as the notice time and 'hello' as the start-action
                ' data. The kind-2 row becomes the end-action data. The 別件 row has no
                ' SpecialAction rows, so it gets empty data and 0.
                Assert.Equal({"2026/12/15 09:30|2026/12/16 00:00|1|3|hello|10|2|C:\a.exe|定例",
                              "2026/12/16 10:00|2026/12/16 11:00|1|0||0|0||別件"},
                             Rows(dst, "Select 開始日時,終了日時,アイテムNo,開始時動作,開始時動作データ,予告時間,終了時動作,終了時動作データ,コメント From 予定データ Order By 開始日時"))
                ' ScheData2 memos are expected to be numbered per date from 1 in insertion order:
                ' A and B on 12/15 become 1 and 2, and C, alone on 12/16, becomes 1.
                Assert.Equal({"2026/12/15 00:00|1|A", "2026/12/15 00:00|2|B", "2026/12/16 00:00|1|C"},
                             Rows(dst, "Select 開始日,メモNo,メモ From メモデータ Order By 開始日,メモNo"))
                ' The template keyed by the date 1900-01-03 is expected as template number 3 with
                ' its flag 1 as True; the other template tables carry the same number 3.
                Assert.Equal({"3|True|平日"}, Rows(dst, "Select * From テンプレートマスター"))
                ' TemplateSA kinds 1 and 2 are expected to fill the start and end action data with
                ' 'start' and 'end'.
                Assert.Equal({"3|800|900|1|3|start|end|朝"}, Rows(dst, "Select テンプレートNo,開始時刻,終了時刻,アイテムNo,開始時動作,開始時動作データ,終了時動作データ,コメント From 予定テンプレート"))
                Assert.Equal({"3|1|M1"}, Rows(dst, "Select テンプレートNo,メモNo,メモ From メモテンプレート"))
                ' The source must be moved, not copied: it is gone from the app folder, and
                ' exactly one file matching OzScheduler5_*.sqlite is in BackUp.
                Assert.False(File.Exists(Path.Combine(dir, "OzScheduler5.sqlite")))
                Assert.Equal(1, BackUps(dir, "OzScheduler5_*.sqlite"))
            End Sub)
        ' Only OzScheduler5.sqlite sits beside the v7 target, so the label names it as the source.
        Assert.Equal("<OzScheduler5.sqlite>から<OzScheduler7.sqlite>にデータをコンバートします", label)
    End Sub

    <Fact>
    Public Sub Version6SourceConvertsEveryTableAndMovesToBackUp()
        Dim label = Convert(
            Sub(dir) Exec(Path.Combine(dir, "OzScheduler6.sqlite"), "CREATE TABLE アイテムマスター (アイテムNo INTEGER, アイテム名 TEXT, 背景色 TEXT, 文字色 TEXT, 有効 BOOLEAN, 読みがな TEXT);
                CREATE TABLE 予定データ (ID INTEGER PRIMARY KEY AUTOINCREMENT, 開始日時 DATETIME, 終了日時 DATETIME, アイテムNo INTEGER, 開始時動作 INTEGER, 開始時動作データ TEXT, 予告時間 INTEGER, 終了時動作 INTEGER, 終了時動作データ TEXT, コメント TEXT);
                CREATE TABLE メモデータ (ID INTEGER PRIMARY KEY AUTOINCREMENT, 開始日 DATE, 終了日 DATE, メモNo INTEGER, メモ TEXT, データ TEXT);
                CREATE TABLE テンプレートマスター (テンプレートNo INTEGER, 省略時 BOOLEAN, テンプレート名 TEXT);
                CREATE TABLE 予定テンプレート (テンプレートNo INTEGER, 開始時刻 INTEGER, 終了時刻 INTEGER, アイテムNo INTEGER, 開始時動作 INTEGER, 開始時動作データ TEXT, 予告時間 INTEGER, 終了時動作 INTEGER, 終了時動作データ TEXT, コメント TEXT);
                CREATE TABLE メモテンプレート (テンプレートNo INTEGER, メモNo INTEGER, メモ TEXT, データ TEXT);
                INSERT INTO アイテムマスター VALUES (2, '通院', 'Blue', 'Black', 0, 'つういん');
                INSERT INTO 予定データ VALUES (NULL, '2026-12-20 08:00:00', '2026-12-20 09:00:00', 2, 3, 'msg', 5, 0, '', '歯科');
                INSERT INTO メモデータ VALUES (NULL, '2026-12-21', '2026-12-23', 1, '旅行', 'x');
                INSERT INTO メモデータ VALUES (NULL, '2026-12-24', NULL, 1, '日付なし', '');
                INSERT INTO テンプレートマスター VALUES (4, 0, '休日');
                INSERT INTO 予定テンプレート VALUES (4, 1000, 1200, 2, 0, '', 0, 0, '', '昼');
                INSERT INTO メモテンプレート VALUES (4, 1, '掃除', '');"),
            Sub(dst, dir)
                ' 有効 inserted as 0 is expected to read back as False.
                Assert.Equal({"2|通院|False"}, Rows(dst, "Select アイテムNo,アイテム名,有効 From アイテムマスター"))
                ' Full datetime strings from v6 are expected unchanged apart from the yyyy/MM/dd
                ' HH:mm format of Rows.
                Assert.Equal({"2026/12/20 08:00|2026/12/20 09:00|msg|5|歯科"}, Rows(dst, "Select 開始日時,終了日時,開始時動作データ,予告時間,コメント From 予定データ"))
                ' 日付の無い欄は 1900/01/01 になる
                Assert.Equal({"2026/12/21 00:00|2026/12/23 00:00|1|旅行|x", "2026/12/24 00:00|1900/01/01 00:00|1|日付なし|"}, Rows(dst, "Select 開始日,終了日,メモNo,メモ,データ From メモデータ Order By 開始日"))
                Assert.Equal({"4|False|休日"}, Rows(dst, "Select * From テンプレートマスター"))
                Assert.Equal({"4|1000|1200|昼"}, Rows(dst, "Select テンプレートNo,開始時刻,終了時刻,コメント From 予定テンプレート"))
                Assert.Equal({"4|1|掃除"}, Rows(dst, "Select テンプレートNo,メモNo,メモ From メモテンプレート"))
                ' As in the v5 test, the v6 file must leave the app folder and appear exactly once
                ' in BackUp.
                Assert.False(File.Exists(Path.Combine(dir, "OzScheduler6.sqlite")))
                Assert.Equal(1, BackUps(dir, "OzScheduler6_*.sqlite"))
            End Sub)
        Assert.Equal("<OzScheduler6.sqlite>から<OzScheduler7.sqlite>にデータをコンバートします", label)
    End Sub

    <Fact>
    Public Sub TextOnlyModeImportsTheFourTextFiles()
        Dim label = Convert(
            Sub(dir)
                ' One item row is inserted in advance, and the count check below expects it to
                ' stay the only one, so the text import must neither clear nor add items.
                Exec(Path.Combine(dir, "OzScheduler7.sqlite"), "INSERT INTO アイテムマスター (アイテムNo,アイテム名) VALUES (9, '残る')")
                ' Holiday.txt has a blank line between its entries, and its second entry has no
                ' '|reading' part; the expected rows skip the blank line and give that entry no
                ' reading field.
                WriteSjis(Path.Combine(dir, "Holiday.txt"), "2026/01/01 元日|がんじつ" & vbCrLf & vbCrLf & "2026/01/12 成人の日" & vbCrLf)
                ' Special days are month/day only; 03/15 is expected as the integer 315.
                WriteSjis(Path.Combine(dir, "Specialday.txt"), "03/15 誕生日|たんじょうび" & vbCrLf)
                ' Each set runs from '[Set n]name' to '[End of Set]'. Start Time 070000 is
                ' expected as 70000. Set 2 has no Enabled or day-of-week keys and has Action=0,
                ' which is expected to be stored as action 9 with both flags False.
                WriteSjis(Path.Combine(dir, "LorriVan_Task.txt"), "[Set 1]朝" & vbCrLf & "Enabled=True" & vbCrLf & "Start Time=070000" & vbCrLf &
                          "Use Day Of Week=True" & vbCrLf & "Day Of Week=1,3,5" & vbCrLf & "Action=3" & vbCrLf & "Action Data=Hello" & vbCrLf &
                          "[End of Set]" & vbCrLf & vbCrLf & "[Set 2]夜" & vbCrLf & "Start Time=220000" & vbCrLf & "Action=0" & vbCrLf &
                          "Action Data=" & vbCrLf & "[End of Set]" & vbCrLf)
                ' A line of only spaces sits between the memos, and it is expected to be dropped,
                ' leaving 買い物 and 洗濯 in ID order.
                WriteSjis(Path.Combine(dir, "DefaultMemo.txt"), "買い物" & vbCrLf & "  " & vbCrLf & "洗濯" & vbCrLf)
            End Sub,
            Sub(dst, dir)
                Assert.Equal({"1"}, Rows(dst, "Select Count(*) From アイテムマスター"))
                Assert.Equal({"2026/01/01 00:00|元日|がんじつ", "2026/01/12 00:00|成人の日"}, Rows(dst, "Select * From 休日マスター Order By 日付"))
                Assert.Equal({"315|誕生日|たんじょうび"}, Rows(dst, "Select * From 記念日マスター"))
                ' 2つ目のセットは1つ目の曜日・データ・有効を引き継がない
                Assert.Equal({"70000|3|Hello|True|1,3,5|True", "220000|9||False||False"},
                             Rows(dst, "Select 時間,動作,動作データ,曜日,曜日データ,有効 From 固定タスク Order By タスクNo"))
                Assert.Equal({"買い物", "洗濯"}, Rows(dst, "Select メモ From デフォルトメモ Order By ID"))
                ' Each of the four text files must be moved: gone from the app folder and present
                ' once in BackUp under a name that starts with its base name.
                For Each f In {"Holiday", "Specialday", "LorriVan_Task", "DefaultMemo"}
                    Assert.False(File.Exists(Path.Combine(dir, f & ".txt")))
                    Assert.Equal(1, BackUps(dir, f & "*.txt"))
                Next
            End Sub)
        ' No v5 or v6 source exists, so the label reports nothing to convert, yet Start still
        ' imports the text files.
        Assert.Equal("変換可能な元データベースがありません", label)
    End Sub

End Class
