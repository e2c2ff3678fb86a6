Imports LorriVan
' 予定データベースの予定・メモ・カレンダー (FormScd, FormMemo, FormCal と ClassDB)
<Collection("UI")>
Public Class LorriVanScheduleTests

    Private Shared Function Db() As String
        ' Index 0 means this throws if the program's scd folder has no .sqlite file. Each test
        ' creates exactly one.
        Return Directory.GetFiles(AppDir("scd"), "*.sqlite")(0)
    End Function

    ''' <summary>プログラム側: FormScd で今日の予定を追加・更新・削除し、一覧と表を並べて返す</summary>
    Private Shared Function EditSchedules() As String
        Dim f = _FormScd, out As New List(Of String)
        ' Version 5 databases use English table and column names; later versions use Japanese
        ' ones.
        Dim sql = If(_DBVer > 5, "Select コメント From 予定データ", "Select Remark From ScheData")
        Dim lv = Ctl(Of ListView)(f, "_LV_Scd")
        ' Each snapshot joins the list view columns 0, 2, 3 and 4 with the database comments after
        ' "=". This lets the screen and the table be compared in one string.
        Dim snap = Sub() out.Add(String.Join(",", lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(0).Text & " " & i.SubItems(2).Text & " " & i.SubItems(3).Text & " " & i.SubItems(4).Text)) &
                                 "=" & String.Join(",", Rows(Db(), sql)))
        _SelDate = Today
        f.Show()
        ' The date-time box takes yyyyMMdd.HHmmss as a decimal, so 10:00:00 today is
        ' yyyyMMdd.100000.
        Ctl(Of OzUD.OzUD)(f, "_UD_DtTm1").Value = CDec(Today.ToString("yyyyMMdd") & ".100000")
        Ctl(Of OzUD.OzUD)(f, "_UD_DtTm2").Value = CDec(Today.ToString("yyyyMMdd") & ".110000")
        Ctl(Of ComboBox)(f, "_CbBx_Item").SelectedIndex = 0
        Ctl(Of TextBox)(f, "_TB_Comment").Text = "打合せ"
        Ctl(Of Button)(f, "_B_Add").PerformClick()
        snap()
        ' Update and delete act on the selected row, so the first row is selected again before
        ' each click.
        lv.Items(0).Selected = True
        Ctl(Of TextBox)(f, "_TB_Comment").Text = "変更"
        Ctl(Of Button)(f, "_B_Upd").PerformClick()
        snap()
        lv.Items(0).Selected = True
        Ctl(Of Button)(f, "_B_Del").PerformClick()
        snap()
        Return String.Join(";", out)
    End Function

    ''' <summary>プログラム側: 別の接続が読んでいる間は書けないので、追加は「データ登録終了」と出さず、行も増えない</summary>
    Private Shared Function AddWhileRead() As String
        Dim f = _FormScd
        Using cn As New SQLiteConnection("Data Source=" & Db())
            cn.Open()
            ' BEGIN followed by a read opens a transaction that is not committed. The other
            ' connection keeps reading until it is disposed at End Using, and the Add click
            ' happens inside that window.
            Using cmd As New SQLiteCommand("BEGIN; SELECT count(*) FROM 予定データ", cn)
                cmd.ExecuteScalar()
            End Using
            Ctl(Of OzUD.OzUD)(f, "_UD_DtTm1").Value = CDec(Today.ToString("yyyyMMdd") & ".100000")
            Ctl(Of OzUD.OzUD)(f, "_UD_DtTm2").Value = CDec(Today.ToString("yyyyMMdd") & ".110000")
            Ctl(Of ComboBox)(f, "_CbBx_Item").SelectedIndex = 0
            Ctl(Of TextBox)(f, "_TB_Comment").Text = "読み中"
            Ctl(Of Button)(f, "_B_Add").PerformClick()
        End Using
        ' The status label is a private property, read by reflection. The test expects the
        ' in-progress text and, after "=", no rows, since the earlier delete left the table empty.
        Dim sts = CType(GetType(FormScd).GetProperty("_StsTxt", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), ToolStripStatusLabel)
        Return sts.Text & "=" & String.Join(",", Rows(Db(), "Select コメント From 予定データ"))
    End Function

    <Fact>
    Public Sub SchedulesAreAddedUpdatedAndDeletedOnVersion7()
        Dim day = Today.ToString("MM/dd") & " 10:00 会議 "
        ' The third snapshot is "=", meaning both the list and the table are empty after the
        ' delete.
        Assert.Equal(day & "打合せ 何もしない=打合せ;" & day & "変更 何もしない=変更;=;データ登録中=",
                     RunApp("LorriVan.exe", Sub(dir)
                                                Dim db = Path.Combine(UseScheduler(dir), "OzScheduler7.sqlite")
                                                MakeV7(db)
                                                Exec(db, "INSERT INTO アイテムマスター (アイテムNo,アイテム名,有効) VALUES (1,'会議',1)")
                                            End Sub, Function() EditSchedules() & ";" & AddWhileRead()))
    End Sub

    <Fact>
    Public Sub SchedulesAreAddedUpdatedAndDeletedOnVersion5()
        Dim day = Today.ToString("MM/dd") & " 10:00 会議 "
        Assert.Equal(day & "打合せ 何もしない=打合せ;" & day & "変更 何もしない=変更;=",
                     RunApp("LorriVan.exe", Sub(dir)
                                                Dim db = Path.Combine(UseScheduler(dir), "OzScheduler5.sqlite")
                                                ' Opening a connection creates the file, so the
                                                ' version 5 schema and an item can be written in one
                                                ' script.
                                                Exec(db, V5Schema & "INSERT INTO ItemMaster VALUES (1,'会議','','',1,'')")
                                            End Sub, AddressOf EditSchedules))
    End Sub

    ''' <summary>プログラム側: FormMemo で期間つきのメモを追加・更新・削除する</summary>
    Private Shared Function EditMemos() As String
        Dim f = _FormMemo, out As New List(Of String)
        Dim lb = Ctl(Of ListBox)(f, "_LB_Memo")
        ' The memo snapshot shows the list text and each row's start date, end date and memo,
        ' separated by "|".
        Dim snap = Sub() out.Add(String.Join(",", lb.Items.Cast(Of Object)) & "=" & String.Join(",", Rows(Db(), "Select 開始日,終了日,メモ From メモデータ")))
        _SelDate = Today
        f.Show()
        ' Clear resets the form before the range box is ticked, so only the end date has to be
        ' set.
        Ctl(Of Button)(f, "_B_Clr").PerformClick()
        Ctl(Of CheckBox)(f, "_ChkB_Rng").Checked = True
        ' IntDate is yyyyMMdd as an integer; the end date is two days after today.
        Ctl(Of OzUD.OzUD)(f, "_UD_End").IntDate = CInt(Today.AddDays(2).ToString("yyyyMMdd"))
        Ctl(Of TextBox)(f, "_TB_Memo").Text = "旅行"
        Ctl(Of Button)(f, "_B_Add").PerformClick()
        snap()
        lb.SelectedIndex = 0
        Ctl(Of TextBox)(f, "_TB_Memo").Text = "出張"
        Ctl(Of Button)(f, "_B_Upd").PerformClick()
        snap()
        lb.SelectedIndex = 0
        Ctl(Of Button)(f, "_B_Del").PerformClick()
        snap()
        Return String.Join(";", out)
    End Function

    <Fact>
    Public Sub MemosKeepTheirDateRangeOnVersion7()
        Dim res = RunApp("LorriVan.exe", Sub(dir) MakeV7(Path.Combine(UseScheduler(dir), "OzScheduler7.sqlite")), AddressOf EditMemos)
        Dim range = Today.ToString("yyyy/MM/dd") & " 00:00|" & Today.AddDays(2).ToString("yyyy/MM/dd") & " 00:00|"
        ' Each part is trimmed before comparison, so surrounding spaces in the list text do not
        ' matter.
        Assert.Equal({"旅行=" & range & "旅行", "出張=" & range & "出張", "="}, res.Split(";"c).Select(Function(x) x.Trim()))
    End Sub

    ''' <summary>プログラム側: カレンダーを開き、今日と印の日の背景色と文字を返す</summary>
    Private Shared Function MonthView() As String
        _FormCal.Show()
        Dim cal = Ctl(Of OzCalendar.OzCalendar)(_FormCal, "_Cal")
        ' The calendar's colour and text maps are private fields, read by reflection.
        Dim field = Function(n As String) GetType(OzCalendar.OzCalendar).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(cal)
        Dim back = CType(field("_Back"), Dictionary(Of Date, Color)), texts = CType(field("_Texts"), Dictionary(Of Date, List(Of String)))
        ' A day is shown as the colour name, ":", and its texts joined by "/". Either side is
        ' empty if the day has no entry.
        Dim show = Function(d As Date) If(back.ContainsKey(d), back(d).Name, "") & ":" & If(texts.ContainsKey(d), String.Join("/", texts(d)), "")
        Dim res = show(Today) & ";" & show(MarkDay()) & ";" & cal.Opacity
        ' 年をまたぐ表示 (1月の 1/31, 12月の 12/1) の記念日と、2/29 の記念日がある平年の予定も描く
        Exec(Db(), "INSERT INTO 記念日マスター VALUES (131, '創立', ''), (1201, '結婚', ''), (229, '閏日', '')")
        ' The anniversaries are read again so the rows just inserted take part in the month reads
        ' below.
        _DB._Read_SpecialD_ByDB()
        ' Each call moves _SelDate and reads that month, so the later calls see months other than
        ' the current one.
        Dim other = Function(d As Date)
                        _SelDate = d
                        _DB._Read_Month()
                        Return show(d)
                    End Function
        Return res & ";" & other(#2025/01/31#) & ";" & other(#2024/12/01#) & ";" & other(#2025/03/10#)
    End Function

    Private Shared Function MarkDay() As Date
        ' Moving three days toward the middle keeps the marked day in the current month. Day 10
        ' gives day 13, and day 20 gives day 17.
        Return If(Today.Day < 15, Today.AddDays(3), Today.AddDays(-3))
    End Function

    ''' <summary>名前の無い休日 (昨日) があっても、後の休日・予定・メモの印が付くこと。初めて開いたときから保存した不透明度で描くこと</summary>
    <Fact>
    Public Sub TheMonthViewMarksTodayHolidaysSchedulesAndMemos()
        Dim res = RunApp("LorriVan.exe",
                         Sub(dir)
                             Dim db = Path.Combine(UseScheduler(dir, "Calendar Backcolor Opacity=100"), "OzScheduler7.sqlite")
                             MakeV7(db)
                             Exec(db, "INSERT INTO アイテムマスター (アイテムNo,アイテム名,有効) VALUES (1,'会議',1);
                                       INSERT INTO 休日マスター VALUES (@p0, '記念の日');
                                       INSERT INTO 休日マスター VALUES (@p4, '');
                                       INSERT INTO 予定データ (開始日時,終了日時,アイテムNo,開始時動作,予告時間,終了時動作,コメント) VALUES (@p1, @p2, 1, 0, 0, 0, '定例');
                                       INSERT INTO メモデータ (開始日,終了日,メモNo,メモ) VALUES (@p3, @p3, 1, '買物');
                                       INSERT INTO 予定データ (開始日時,終了日時,アイテムNo,開始時動作,予告時間,終了時動作,コメント) VALUES ('2025-03-10 10:00:00', '2025-03-10 11:00:00', 1, 0, 0, 0, '会合')",
                                  Today, MarkDay().AddHours(9), MarkDay().AddHours(10), MarkDay(), Today.AddDays(-1))
                         End Sub, AddressOf MonthView)
        ' Schedules appear in square brackets and memos in angle brackets. The anniversary days
        ' have text but no background colour, and the leap-day anniversary adds no text to the
        ' March day.
        Assert.Equal("LightPink:記念の日;Khaki:[定例]/<買物>;100;:創立;:結婚;Khaki:[会合]", res)
    End Sub
    ''' <summary>プログラム側: 画像選択で2枚を今日に登録し、カレンダーのセルとプレビューを見る</summary>
    Private Shared Function PickPictures() As String
        _SelDate = Today
        _FormCal.Show()
        Dim lv = Ctl(Of OzTNLV.OzTNLV)(_FormPicSel, "_LV_PicSel")
        ' The pick form is shown again and its folder set before each pick, so each pass selects
        ' from a freshly listed folder.
        For Each i In {0, 1}
            _FormPicSel.Show()
            lv.OzDirectory = AppDir("pics")
            lv.Items(i).Selected = True
            Ctl(Of Button)(_FormPicSel, "_B_OK").PerformClick()
        Next
        Dim cal = Ctl(Of OzCalendar.OzCalendar)(_FormCal, "_Cal")
        Dim images = CType(GetType(OzCalendar.OzCalendar).GetField("_Images", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(cal), Dictionary(Of Date, String))
        ' The second pick is expected to be the picture held for today's cell.
        Dim out As New List(Of String) From {Path.GetFileName(images(Today))}
        cal.ContextMenuStrip.Items("_MI_Preview").PerformClick()
        Dim pb = Ctl(Of OzPB.OzPB)(_FormPic, "_PB"), nxt = Ctl(Of Button)(_FormPic, "_B_Nxt")
        ' The preview must open with an image, and its comment must be one of the two registered
        ' names.
        out.Add(_FormPic.Visible & " " & pb.OzCommentText & " " & (pb.Image IsNot Nothing))
        ' After Next the comment must change to the other name and the Next button must hide,
        ' since only two pictures exist.
        nxt.PerformClick()
        out.Add(pb.OzCommentText & " " & nxt.Visible)
        ' The Photos folder for today is named yyMMdd; its files are expected to be two .lnk
        ' entries.
        Return String.Join(";", out) & ";" & String.Join(",", Directory.GetFiles(AppDir("scd", "Photos", Today.ToString("yyMMdd"))).Select(Function(f) Path.GetFileName(f)))
    End Function

    <Fact>
    Public Sub PicturesPickedForADayShowInItsCellAndThePreview()
        Dim res = RunApp("LorriVan.exe",
                         Sub(dir)
                             MakeV7(Path.Combine(UseScheduler(dir), "OzScheduler7.sqlite"))
                             Directory.CreateDirectory(Path.Combine(dir, "pics"))
                             For Each n In {"a", "b"}
                                 Using bmp As New Bitmap(8, 8)
                                     bmp.Save(Path.Combine(dir, "pics", n & ".png"), Imaging.ImageFormat.Png)
                                 End Using
                             Next
                         End Sub, AddressOf PickPictures)
        Dim parts = res.Split(";"c)
        Assert.Equal("b.png", parts(0))
        Assert.Matches("^True 9999_00[12] True$", parts(1))
        Assert.Matches("^9999_00[12] False$", parts(2))
        Assert.NotEqual(parts(1).Split(" "c)(1), parts(2).Split(" "c)(0))
        Assert.Equal({"9999_001.lnk", "9999_002.lnk"}, parts(3).Split(","c).OrderBy(Function(x) x))
    End Sub
End Class
