Imports LorriVan
' 予定データベースの予定・メモ・カレンダー (FormScd, FormMemo, FormCal と ClassDB)
<Collection("UI")>
Public Class LorriVanScheduleTests

    Private Shared Function Db() As String
        Return Directory.GetFiles(AppDir("scd"), "*.sqlite")(0)
    End Function

    ''' <summary>プログラム側: FormScd で今日の予定を追加・更新・削除し、一覧と表を並べて返す</summary>
    Private Shared Function EditSchedules() As String
        Dim f = _FormScd, out As New List(Of String)
        Dim sql = If(_DBVer > 5, "Select コメント From 予定データ", "Select Remark From ScheData")
        Dim lv = Ctl(Of ListView)(f, "_LV_Scd")
        Dim snap = Sub() out.Add(String.Join(",", lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(0).Text & " " & i.SubItems(2).Text & " " & i.SubItems(3).Text & " " & i.SubItems(4).Text)) &
                                 "=" & String.Join(",", Rows(Db(), sql)))
        _SelDate = Today
        f.Show()
        Ctl(Of OzUD.OzUD)(f, "_UD_DtTm1").Value = CDec(Today.ToString("yyyyMMdd") & ".100000")
        Ctl(Of OzUD.OzUD)(f, "_UD_DtTm2").Value = CDec(Today.ToString("yyyyMMdd") & ".110000")
        Ctl(Of ComboBox)(f, "_CbBx_Item").SelectedIndex = 0
        Ctl(Of TextBox)(f, "_TB_Comment").Text = "打合せ"
        Ctl(Of Button)(f, "_B_Add").PerformClick()
        snap()
        lv.Items(0).Selected = True
        Ctl(Of TextBox)(f, "_TB_Comment").Text = "変更"
        Ctl(Of Button)(f, "_B_Upd").PerformClick()
        snap()
        lv.Items(0).Selected = True
        Ctl(Of Button)(f, "_B_Del").PerformClick()
        snap()
        Return String.Join(";", out)
    End Function

    <Fact>
    Public Sub SchedulesAreAddedUpdatedAndDeletedOnVersion7()
        Dim day = Today.ToString("MM/dd") & " 10:00 会議 "
        Assert.Equal(day & "打合せ 何もしない=打合せ;" & day & "変更 何もしない=変更;=",
                     RunApp("LorriVan.exe", Sub(dir)
                                                Dim db = Path.Combine(UseScheduler(dir), "OzScheduler7.sqlite")
                                                MakeV7(db)
                                                Exec(db, "INSERT INTO アイテムマスター (アイテムNo,アイテム名,有効) VALUES (1,'会議',1)")
                                            End Sub, AddressOf EditSchedules))
    End Sub

    <Fact>
    Public Sub SchedulesAreAddedUpdatedAndDeletedOnVersion5()
        Dim day = Today.ToString("MM/dd") & " 10:00 会議 "
        Assert.Equal(day & "打合せ 何もしない=打合せ;" & day & "変更 何もしない=変更;=",
                     RunApp("LorriVan.exe", Sub(dir)
                                                Dim db = Path.Combine(UseScheduler(dir), "OzScheduler5.sqlite")
                                                Exec(db, V5Schema & "INSERT INTO ItemMaster VALUES (1,'会議','','',1,'')")
                                            End Sub, AddressOf EditSchedules))
    End Sub

End Class
