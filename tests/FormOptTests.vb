Imports LorriVan
' 設定フォーム (Shift+F2) : 表示、OK、スタイルの変更
<Collection("UI")>
Public Class FormOptTests

    ''' <summary>
    ''' Reads the settings file as Shift-JIS (code page 932).
    ''' </summary>
    Private Shared Function Ini() As String
        Return File.ReadAllText(AppDir("LorriVan.txt"), Encoding.GetEncoding(932))
    End Function

    ''' <summary>プログラム側: 設定を開いて OK、スタイルを変え、メニューでアナログを切り替える</summary>
    Private Shared Function OpenOkAndChange() As String
        Dim out As New List(Of String)
        Dim menu = _FormMain.ContextMenuStrip.Items
        ' _Dsp draws once, and DoEvents lets pending window messages run. Then _Write_Ini saves
        ' the settings in force, so before is a snapshot to compare with after OK.
        _Dsp()
        Application.DoEvents()
        _Write_Ini()
        Dim before = Ini()
        menu("_MI_Setting").PerformClick()
        Ctl(Of Button)(_FormOpt, "_B_OK").PerformClick()
        ' First part: OK with nothing changed must leave the file text identical and hide the
        ' form, giving 'True False'.
        out.Add((before = Ini()) & " " & _FormOpt.Visible)

        menu("_MI_Setting").PerformClick()
        ' The bitmap width is taken before digital is switched off; 'False True' means the flag
        ' cleared and the bitmap became narrower.
        Dim w = _BMP.Width
        Ctl(Of CheckBox)(_FormOpt, "_ChkB_Digital").Checked = False
        out.Add(_RqDigital & " " & (_BMP.Width < w))
        Dim fonts = Ctl(Of ComboBox)(_FormOpt, "_CbBx_Font_Time")
        ' Choosing the last font in the list must reach _FontTime at once, with no OK needed.
        fonts.SelectedIndex = fonts.Items.Count - 1
        out.Add(_FontTime.FontFamily.Name = fonts.Text)
        Ctl(Of CheckBox)(_FormOpt, "_ChkB_Gen").Checked = True
        Ctl(Of CheckBox)(_FormOpt, "_ChkB_GenJ").Checked = True
        ' Both boxes are checked, yet the expected part is 'False True': checking _ChkB_GenJ after
        ' _ChkB_Gen leaves only _RqGenJ set.
        out.Add(_RqGen & " " & _RqGenJ)

        ' Analog is toggled from the context menu while the settings form is open; 'False False'
        ' shows _RqAnalog turned off and the form's checkbox followed it.
        menu("_MI_Analog").PerformClick()
        out.Add(_RqAnalog & " " & Ctl(Of CheckBox)(_FormOpt, "_ChkB_Analog").Checked)
        ' Cancel must hide the form, which gives the last part 'False'.
        Ctl(Of Button)(_FormOpt, "_B_Cnl").PerformClick()
        out.Add(_FormOpt.Visible.ToString)
        Return String.Join(";", out)
    End Function

    <Fact>
    Public Sub SettingsOpenOnTheValuesInForceAndChangesReachTheClock()
        ' Six parts, one for each out.Add in OpenOkAndChange, joined with ';'.
        Assert.Equal("True False;False True;True;False True;False False;False",
                     RunApp("LorriVan.exe", Sub(dir)
                                            End Sub, AddressOf OpenOkAndChange))
    End Sub


    ''' <summary>プログラム側: 時報セットとタスクを設定フォームで作り、ファイル (か DB) から読み直す</summary>
    Private Shared Function IntervalAndTask() As String
        Dim out As New List(Of String)
        _FormMain.ContextMenuStrip.Items("_MI_Setting").PerformClick()
        Dim f = _FormOpt
        Ctl(Of TabControl)(f, "_TC").SelectedTab = Ctl(Of TabPage)(f, "_TP_Intv")
        Ctl(Of TextBox)(f, "_TB_Title_Intv").Text = "朝"
        Ctl(Of CheckBox)(f, "_ChkB_Enable_Intv").Checked = True
        ' Times are HHmmss integers, so the set runs from 09:00:00 to 10:00:00 with a step of 15.
        Ctl(Of OzUD.OzUD)(f, "_UD_ST_Intv").IntTime = 90000
        Ctl(Of OzUD.OzUD)(f, "_UD_ET_Intv").IntTime = 100000
        Ctl(Of OzUD.OzUD)(f, "_UD_Intv").Value = 15
        Ctl(Of Button)(f, "_B_Upd_Intv").PerformClick()
        ' With a 15-minute step from 090000, 091500 must be a tick and 090100 must not, giving
        ' 'True False'.
        out.Add(_TicsList.ContainsKey(91500) & " " & _TicsList.ContainsKey(90100))
        ' _IntvSetList is not cleared first, yet only one set is expected, so reading replaces the
        ' list rather than adding to it.
        _Read_Intv()
        out.Add(String.Join(",", _IntvSetList.Select(Function(s) s._Name & " " & s._ST & "-" & s._ET & "/" & s._Intv)))

        Ctl(Of TabControl)(f, "_TC").SelectedTab = Ctl(Of TabPage)(f, "_TP_Task")
        Ctl(Of TextBox)(f, "_TB_Title_Task").Text = "掃除"
        Ctl(Of CheckBox)(f, "_ChkB_Enable_Task").Checked = True
        Ctl(Of OzUD.OzUD)(f, "_UD_ST_Task").IntTime = 103000
        Ctl(Of CheckBox)(f, "_ChkB_Enable_DoW_Task").Checked = True
        ' _ChkB_Y_2_Task is the only day box checked, so 'True2' in the result is _EnbDoW followed
        ' by the joined day list '2'.
        Ctl(Of CheckBox)(f, "_ChkB_Y_2_Task").Checked = True
        Ctl(Of ComboBox)(f, "_CbBx_Act_Task").SelectedValue = 3
        Ctl(Of TextBox)(f, "_TB_Data_Task").Text = "Hello"
        Ctl(Of Button)(f, "_B_Upd_Task").PerformClick()
        ' The list is emptied before _Read_Task, so the third part shows only what was read back
        ' from storage.
        _TaskSetList.Clear()
        _Read_Task()
        out.Add(String.Join(",", _TaskSetList.Select(Function(s) s._Name & " " & s._ST & " " & s._EnbDoW & String.Join("", s._DoW) & " " & s._Act & " " & s._ActData)))

        ' ドロップした項目をタスクに
        Dim d = _FormDropItem
        ' OK on the drop form is expected to add a second task at 12:00:00 with action 2 and the
        ' dropped path as its data, and also to add an entry to the task combo box, making its
        ' count 2.
        d.Show()
        Ctl(Of OzUD.OzUD)(d, "_UD_Time").IntTime = 120000
        Ctl(Of TextBox)(d, "_TB_DropItem").Text = "/tmp/run.sh"
        Ctl(Of RadioButton)(d, "_RB_Task").Checked = True
        Ctl(Of Button)(d, "_B_OK").PerformClick()
        out.Add(_TaskSetList.Count & " " & _TaskSetList(1)._ST & " " & _TaskSetList(1)._Act & " " & _TaskSetList(1)._ActData & " " & Ctl(Of ComboBox)(f, "_CbBx_Task_Set").Items.Count)
        Return String.Join(";", out)
    End Function

    <Fact>
    Public Sub IntervalSetsAndTasksAreStoredAndReadBack()
        ' No scheduler database is prepared here, and the dropped task is expected in
        ' LorriVan_Task.txt in the app folder.
        Assert.Equal("True False;朝 90000-100000/15;掃除 103000 True2 3 Hello;2 120000 2 /tmp/run.sh 2",
                     RunApp("LorriVan.exe", Sub(dir)
                                            End Sub, AddressOf IntervalAndTask,
                            Sub(dir) Assert.Contains("Action Data=/tmp/run.sh", File.ReadAllText(Path.Combine(dir, "LorriVan_Task.txt"))))) 
    End Sub

    <Fact>
    Public Sub TasksAreStoredInTheDatabaseOnVersion7()
        ' The steps and expected string are the same as in the previous test, but with a v7
        ' database the tasks must go to its 固定タスク table and no task text file may appear.
        Assert.Equal("True False;朝 90000-100000/15;掃除 103000 True2 3 Hello;2 120000 2 /tmp/run.sh 2",
                     RunApp("LorriVan.exe", Sub(dir) MakeV7(Path.Combine(UseScheduler(dir), "OzScheduler7.sqlite")), AddressOf IntervalAndTask,
                            Sub(dir)
                                Assert.False(File.Exists(Path.Combine(dir, "LorriVan_Task.txt")))
                                ' The dropped task gets a name made of 'タスク' and its time, here
                                ' タスク120000.
                                Assert.Equal({"掃除|103000|3|Hello", "タスク120000|120000|2|/tmp/run.sh"},
                                             Rows(Path.Combine(dir, "scd", "OzScheduler7.sqlite"), "Select タスク名,時間,動作,動作データ From 固定タスク Order By タスクNo"))
                            End Sub))
    End Sub

    ''' <summary>プログラム側: フォルダの MP3 を全部プレイリストに入れて保存し、読み直す</summary>
    Private Shared Function PlayList() As String
        _FormMain.ContextMenuStrip.Items("_MI_Setting").PerformClick()
        Dim f = _FormOpt
        Ctl(Of TabControl)(f, "_TC").SelectedTab = Ctl(Of TabPage)(f, "_TP_PlayList")
        ' The folder holds b.mp3, a.mp3 and c.txt; Select All and Add are expected to take only
        ' the two mp3 files.
        Ctl(Of OzDirTV.OzDirTreeView)(f, "_TV1").OzSelectedDirectory = AppDir("music")
        Ctl(Of Button)(f, "_B_Sel_All").PerformClick()
        Ctl(Of Button)(f, "_B_Add_Item").PerformClick()
        Ctl(Of Button)(f, "_B_Upd_PlayList").PerformClick()
        _PlayList.Clear()
        _Read_PlayList()
        ' _PlayList is cleared and read again, so its keys show what was saved; a.mp3 is expected
        ' before b.mp3, although b.mp3 was written first.
        Return String.Join(",", _PlayList.Keys.Select(Function(k) Path.GetFileName(k))) & ";" & Ctl(Of ListBox)(f, "_LB_Sel").Items.Count
    End Function

    <Fact>
    Public Sub ThePlaylistIsStoredAndReadBackInOrder()
        Assert.Equal("a.mp3,b.mp3;2", RunApp("LorriVan.exe", Sub(dir)
                                                                 Directory.CreateDirectory(Path.Combine(dir, "music"))
                                                                 For Each n In {"b.mp3", "a.mp3", "c.txt"}
                                                                     File.WriteAllText(Path.Combine(dir, "music", n), "")
                                                                 Next
                                                             End Sub, AddressOf PlayList))
    End Sub

    ''' <summary>
    ''' Opens the settings form from the main context menu and selects the tab page with the given
    ''' name.
    ''' </summary>
    Private Shared Sub OpenTab(tab As String)
        _FormMain.ContextMenuStrip.Items("_MI_Setting").PerformClick()
        Ctl(Of TabControl)(_FormOpt, "_TC").SelectedTab = Ctl(Of TabPage)(_FormOpt, tab)
    End Sub

    ''' <summary>プログラム側: 休日・記念日・省略時メモを設定フォームで保存する</summary>
    Private Shared Function DaysAndMemos() As String
        ' db is the first .sqlite in the scd folder, and indexing with (0) throws if there is
        ' none, so this function needs a prepared v7 database.
        Dim f = _FormOpt, db = Directory.GetFiles(AppDir("scd"), "*.sqlite")(0)
        OpenTab("_TP_HoliD")
        ' Today's date is used so that the new holiday and special day must show in _HolidayList
        ' and on today's calendar cell.
        Ctl(Of TextBox)(f, "_TB_HolidayYear").Text = Today.Year.ToString
        Ctl(Of TextBox)(f, "_TB_HoliD").Text = Today.ToString("yyyy/MM/dd") & " 記念の日"
        Ctl(Of Button)(f, "_B_OK_HoliD").PerformClick()
        OpenTab("_TP_SplD")
        Ctl(Of TextBox)(f, "_TB_SplD").Text = Today.ToString("MM/dd") & " 誕生日|たんじょうび"
        Ctl(Of Button)(f, "_B_OK_SplD").PerformClick()
        OpenTab("_TP_DftMemo")
        Ctl(Of TextBox)(f, "_TB_DftMemo").Text = "買物" & vbCrLf & vbCrLf & "洗濯"
        Ctl(Of Button)(f, "_B_OK_DftMemo").PerformClick()
        _FormCal.Show()
        Dim cal = Ctl(Of OzCalendar.OzCalendar)(_FormCal, "_Cal")
        ' _Texts is a private field of OzCalendar, read through reflection; texts(Today) throws
        ' KeyNotFoundException if the calendar holds no text for today.
        Dim texts = CType(GetType(OzCalendar.OzCalendar).GetField("_Texts", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(cal), Dictionary(Of Date, List(Of String)))
        Return String.Join(",", Rows(db, "Select 名称 From 休日マスター")) & ";" & String.Join(",", Rows(db, "Select * From 記念日マスター")) & ";" &
               String.Join(",", Rows(db, "Select メモ From デフォルトメモ")) & ";" & _HolidayList.Contains(CInt(Today.ToString("yyyyMMdd"))) & ";" &
               String.Join("/", texts(Today))
    End Function

    <Fact>
    Public Sub HolidaysSpecialDaysAndDefaultMemosAreStoredOnVersion7()
        ' md is today's month and day as an integer, for example December 15 gives 1215, matching
        ' how 記念日マスター stores 03/15 as 315.
        Dim md = CInt(Today.ToString("MMdd"))
        ' 起動時に取り込む Holiday.txt の日付だけの行は飛ばし、後の行は取り込む
        Assert.Equal("元日,記念の日;" & md & "|誕生日|たんじょうび;買物,洗濯;True;記念の日/誕生日",
                     RunApp("LorriVan.exe", Sub(dir)
                                                MakeV7(Path.Combine(UseScheduler(dir), "OzScheduler7.sqlite"))
                                                ' The first line has a date and no name; the
                                                ' expected holiday names are only 元日 and 記念の日, so
                                                ' that line is skipped.
                                                WriteSjis(Path.Combine(dir, "Holiday.txt"), "2001/01/01" & vbCrLf & "2001/01/01 元日" & vbCrLf)
                                            End Sub, AddressOf DaysAndMemos))
    End Sub

    ''' <summary>プログラム側: 起動時に DB にある省略時メモが設定フォームに出て、更新で消えないこと</summary>
    Private Shared Function StoredMemos() As String
        OpenTab("_TP_DftMemo")
        ' The lines of the memo box, joined with ',', show what the form loaded from デフォルトメモ at
        ' start.
        Dim shown = String.Join(",", Ctl(Of TextBox)(_FormOpt, "_TB_DftMemo").Lines)
        Ctl(Of Button)(_FormOpt, "_B_OK_DftMemo").PerformClick()
        ' After OK, the table must still hold the same two memos in ID order.
        Return shown & ";" & String.Join(",", Rows(Directory.GetFiles(AppDir("scd"), "*.sqlite")(0), "Select メモ From デフォルトメモ Order By ID"))
    End Function

    <Fact>
    Public Sub StoredDefaultMemosShowInTheSettingsAndSurviveAnUpdate()
        Assert.Equal("買物,洗濯;買物,洗濯", RunApp("LorriVan.exe", Sub(dir)
                                                                  Dim db = Path.Combine(UseScheduler(dir), "OzScheduler7.sqlite")
                                                                  MakeV7(db)
                                                                  Exec(db, "INSERT INTO デフォルトメモ (メモ) VALUES ('買物'); INSERT INTO デフォルトメモ (メモ) VALUES ('洗濯')")
                                                              End Sub, AddressOf StoredMemos))
    End Sub

    ''' <summary>プログラム側: 予定データの場所に別のフォルダを落とし、見つかる DB が変わること</summary>
    Private Shared Function SwitchPlace() As String
        OpenTab("_TP_Other")
        ' _DBVer is read before the drop; 7 is expected before it and 5 after it.
        Dim before = _DBVer
        Dim tb = Ctl(Of TextBox)(_FormOpt, "_TB_Scd_Place")
        ' A DragEventArgs carrying a FileDrop of the old folder is built by hand and passed to the
        ' protected Control.OnDragDrop through reflection, which raises the text box's DragDrop
        ' event as a real drop would.
        Dim drop = New DragEventArgs(New DataObject(DataFormats.FileDrop, {AppDir("old")}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tb, {drop})
        Return before & ";" & _DBVer & ";" & _ScdDir.EndsWith("old") & ";" & _FormOpt.Controls.Find("_L_5_DBVer", True)(0).Text
    End Function

    <Fact>
    Public Sub DroppingAnotherSchedulerPlaceSwitchesTheDatabase()
        Assert.Equal("7;5;True;5", RunApp("LorriVan.exe", Sub(dir)
                                                              MakeV7(Path.Combine(UseScheduler(dir), "OzScheduler7.sqlite"))
                                                              Directory.CreateDirectory(Path.Combine(dir, "old"))
                                                              ' The old folder holds only OzScheduler.sqlite, with
                                                              ' no version in its name and the v5 schema; the
                                                              ' expected '5' shows it is detected as version 5.
                                                              Exec(Path.Combine(dir, "old", "OzScheduler.sqlite"), V5Schema)
                                                          End Sub, AddressOf SwitchPlace))
    End Sub

    ''' <summary>プログラム側: 予定メッセージのテストボタン (ダイアログと全画面) と ReadMe の検索</summary>
    Private Shared Function TestMessageAndSearch() As String
        Dim f = _FormOpt, out As New List(Of String)
        OpenTab("_TP_Other")
        ' Dialog mode: the test button must show _FormMsgDialog with a label that starts with the
        ' test text, giving 'True True'.
        Ctl(Of RadioButton)(f, "_RB_Dialog_Scd").Checked = True
        Ctl(Of Button)(f, "_B_Test_Msg_Scd").PerformClick()
        out.Add(_FormMsgDialog.Visible & " " & Ctl(Of Label)(_FormMsgDialog, "_L_Scd").Text.StartsWith("予定のメッセージのテスト"))
        _FormMsgDialog.Hide()
        ' 全画面: マーキーが画面いっぱいに出て、表示時間 (1秒) が過ぎると自分で消える
        Ctl(Of RadioButton)(f, "_RB_Full_Scd").Checked = True
        ' Display time of 1 second, so the full-screen message should close itself well within the
        ' 5-second limit below.
        Ctl(Of OzUD.OzUD)(f, "_UD_DspTim_Msg_Scd").Value = 1
        Ctl(Of Button)(f, "_B_Test_Msg_Scd").PerformClick()
        ' Polls for up to 5 seconds, letting messages run, until the full-screen form has been
        ' seen at the primary screen's size and _InMarquee is False; shown stays True once set, so
        ' the later hide does not undo it.
        Dim shown = False, limit = Now.AddSeconds(5)
        Do While Not (shown AndAlso Not _InMarquee) AndAlso Now < limit
            Application.DoEvents()
            shown = shown OrElse (_FormMsgFull.Visible AndAlso _FormMsgFull.ClientSize = Screen.PrimaryScreen.Bounds.Size)
        Loop
        ' Expected 'True False False': the form was seen, the marquee ended, and the form is
        ' hidden again.
        out.Add(shown & " " & _InMarquee & " " & _FormMsgFull.Visible)
        OpenTab("_TP_Readme")
        Dim rtb = Ctl(Of RichTextBox)(f, "_RTB_Readme")
        Ctl(Of ComboBox)(f, "_CbBx_Serch").Text = "foo"
        ' In 'abc foo def foo ghi', foo starts at index 4 and at 12. Next three times gives 4, 12,
        ' then wraps to 4, and Prev goes back to 12.
        For Each b In {"_B_Srch_Nxt", "_B_Srch_Nxt", "_B_Srch_Nxt", "_B_Srch_Prv"}
            Ctl(Of Button)(f, b).PerformClick()
            out.Add(rtb.SelectionStart & ":" & rtb.SelectedText)
        Next
        ' The label is expected to report the count of matches, '2件見つかりました'.
        out.Add(Ctl(Of Label)(f, "_L_Readme_Fnd").Text)
        Return String.Join(";", out)
    End Function

    <Fact>
    Public Sub ATestMessageReachesTheDialogAndTheReadMeSearchSteps()
        Assert.Equal("True True;True False False;4:foo;12:foo;4:foo;12:foo;2件見つかりました",
                     RunApp("LorriVan.exe", Sub(dir) WriteSjis(Path.Combine(dir, "Readme.txt"), "abc foo def foo ghi"), AddressOf TestMessageAndSearch))
    End Sub

    ''' <summary>プログラム側: 枠の色ボタンの色選択で青の見本を選んで OK する</summary>
    Private Shared Function PickColour() As String
        OpenTab("_TP_Style")
        Dim picked As Color = Color.Empty
        ' The colour dialog is modal, so PerformClick returns only after it closes. The 200 ms
        ' timer therefore starts first, and its Tick runs inside the dialog's message loop to pick
        ' the swatch and press OK.
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   ' Every open form other than FormOpt and FormMain is treated as
                                   ' the dialog; ToList takes a copy first, because pressing OK or
                                   ' Cancel closes forms during the loop.
                                   For Each dlg As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) Not TypeOf x Is FormOpt AndAlso Not TypeOf x Is FormMain).ToList()
                                       Dim all = AllControls(dlg)
                                       ' Swatches are found by runtime type name and by their
                                       ' first Color field, compared by ARGB, because Color
                                       ' equality also compares names and Color.Blue would not
                                       ' equal the same colour built from ARGB.
                                       Dim swatch = all.FirstOrDefault(Function(c) c.GetType().Name = "SmallColorControl" AndAlso SwatchColour(c).ToArgb = Color.Blue.ToArgb)
                                       ' The timer stops as soon as a dialog is handled, so the
                                       ' Tick acts only once.
                                       t.Stop()
                                       If swatch Is Nothing Then
                                           ' If no blue swatch exists, the dialog is cancelled and
                                           ' picked stays Empty, so the first check fails.
                                           all.OfType(Of Button).First(Function(b) b.Text = "Cancel").PerformClick()
                                           Continue For
                                       End If
                                       picked = SwatchColour(swatch)
                                       ' OnClick is protected, so it is invoked through reflection
                                       ' to select the swatch as a user click would.
                                       GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(swatch, {EventArgs.Empty})
                                       all.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                                   Next
                               End Sub
            t.Start()
            Ctl(Of Button)(_FormOpt, "_B_Col_Border").PerformClick()
        End Using
        ' Three checks, all by ARGB: the chosen colour reached _Col_Border, the border pen and the
        ' button's back colour.
        Return (picked.ToArgb = _Col_Border.ToArgb) & " " & (_Pen_Border.Color.ToArgb = Color.Blue.ToArgb) & " " & (Ctl(Of Button)(_FormOpt, "_B_Col_Border").BackColor.ToArgb = Color.Blue.ToArgb)
    End Function

    ''' <summary>色選択の見本が持つ色</summary>
    Private Shared Function SwatchColour(c As Control) As Color
        ' Returns the first non-public instance field of type Color on the control, or Color.Empty
        ' when there is none.
        Return c.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Where(Function(f) f.FieldType Is GetType(Color)).Select(Function(f) CType(f.GetValue(c), Color)).FirstOrDefault()
    End Function

    ''' <summary>
    ''' Lists all descendants depth first, each parent before its children; the control passed in is
    ''' not itself included.
    ''' </summary>
    Private Shared Function AllControls(c As Control) As List(Of Control)
        Dim l As New List(Of Control)
        For Each x As Control In c.Controls
            l.Add(x)
            l.AddRange(AllControls(x))
        Next
        Return l
    End Function

    <Fact>
    Public Sub AColourPickedForAButtonReachesItsGlobalAndThePens()
        Assert.Equal("True True True", RunApp("LorriVan.exe", Sub(dir)
                                                              End Sub, AddressOf PickColour))
    End Sub
End Class
