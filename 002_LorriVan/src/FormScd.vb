''' <summary>
''' Edits the schedule entries of the day held in _SelDate: loading fills the start and end pickers
''' and the two action lists, the first Shown event centres the form, and each time it becomes
''' visible the inputs are reset. Choosing a row in _LV_Scd copies its columns into the inputs, and
''' the Add, Update and Delete buttons turn those inputs into a _ScdStrct through _MkStrc and pass
''' it to _DB after raising the shared _IsDirtyScd and _InScdEdit flags. When _DBVer is above 5 the
''' date comes from the pickers; otherwise it comes from _SelDate, and update and delete also pass
''' the times captured when the row was chosen. The end button clears the edit flags, hides the form
''' and reloads the month through _DB._Read_Month.
''' </summary>
Public Class FormScd

#Region "メンバー"
    ''' <summary>
    ''' Set by the first Shown event so that centring and the fallback list fill run once per form
    ''' instance, not on every Shown.
    ''' </summary>
    Private _First As Boolean
    ''' <summary>
    ''' Raised while one date handler writes the other picker, so that the second DateTimeChanged
    ''' event returns at once instead of adjusting back.
    ''' </summary>
    Private _Nop As Boolean
#End Region

#Region "メンバー"
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()

    End Sub
#End Region

#Region "フォーム"

#Region "フォーム（LOAD)"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) _
        Handles MyBase.Load
        Try
            Me.Text = _VerStr & " 予定処理"
            '-------------------------------------------
            ' オーナー設定
            Me.Owner = _FormCal
            '-------------------------------------------
            ' 日付初期化
            If IsDate(_SelDate) = False Then
                _SelDate = Today()
            End If
            ' The picker value is a decimal with the date as its integer part and HHmmss as its
            ' fraction. Only the hour is added, so minutes and seconds are zero: if Now plus
            ' _RqOffsetTime minutes is 11:05, the fraction is .110000.
            _UD_DtTm1.Value = CDec(_SelDate.AddHours(Now.AddMinutes(_RqOffsetTime).Hour).ToString("yyyyMMdd.HHmmss"))
            _UD_DtTm2.Value = CDec(_SelDate.AddHours(Now.AddMinutes(_RqOffsetTime).Hour).ToString("yyyyMMdd.HHmmss"))

            ' 動作１初期化
            _CbBx_Act1.Items.Clear()
            ' Each entry is the action code, a comma and a label; the form reads SelectedValue as
            ' that code, so 0 here selects "何もしない".
            _CbBx_Act1.AddRange(New Object() {"0,何もしない", _
                                              "9,アラーム音", _
                                              "3,メッセージ", _
                                              "6,予告", _
                                              "2,ファイル実行", _
                                              "1,MP3", _
                                              "7,スリープ", _
                                              "8,スリープ(復帰時刻)", _
                                              "5,再起動", _
                                              "4,シャットダウン"})
            _CbBx_Act1.SelectedValue = 0

            ' 動作２初期化
            _CbBx_Act2.Items.Clear()
            ' Code 6 appears only in the start list, which matches _UD_Before being enabled only
            ' for the start action.
            _CbBx_Act2.AddRange(New Object() {"0,何もしない", _
                                              "9,アラーム音", _
                                              "3,メッセージ", _
                                              "2,ファイル実行", _
                                              "1,MP3", _
                                              "7,スリープ", _
                                              "8,スリープ(復帰時刻)", _
                                              "5,再起動", _
                                              "4,シャットダウン"})
            _CbBx_Act2.SelectedValue = 0

            ' コメント
            _TB_Comment.Text = ""

            ' 予告値
            _UD_Before.Value = 0

            ' パラメータ１初期化
            _L_Data1.Text = ""

            ' パラメータ２初期化
            _L_Data2.Text = ""

            ' ID
            _L_ID.Text = "0"

            ' 更新ボタン
            _B_Upd.Enabled = False

            ' 削除ボタン
            _B_Del.Enabled = False

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "フォーム（SHOWN)"       ' このイベントではプロパティがセットされてる
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As EventArgs) _
        Handles Me.Shown
        Try
            If _First = True Then Exit Sub
            _First = True

            Dim wX As Integer
            Dim wY As Integer
            Dim wW As Integer
            Dim wH As Integer
            Dim wVLeft As Integer
            Dim wVTop As Integer
            ' Centres on the first rectangle in _DispRectList, or on the primary screen when the
            ' list is empty. With wW = 1920 and Me.Width = 400, wVLeft = wX + 760. The division
            ' yields a Double, and assigning it to an Integer rounds halves to even, so 1521 / 2
            ' gives 760.
            If _DispRectList.Count > 0 Then
                wX = _DispRectList.Item(0).Left
                wY = _DispRectList.Item(0).Top
                wW = _DispRectList.Item(0).Width
                wH = _DispRectList.Item(0).Height
                wVLeft = wX + ((wW - Me.Width) / 2)
                wVTop = wY + ((wH - Me.Height) / 2)
            Else
                wW = Screen.PrimaryScreen.Bounds.Width
                wH = Screen.PrimaryScreen.Bounds.Height
                wVLeft = (wW - Me.Width) / 2
                wVTop = (wH - Me.Height) / 2
            End If

            ' 動作１初期化
            If _CbBx_Act1.Items.Count = 0 Then
                _CbBx_Act1.AddRange(New Object() {"0,何もしない", _
                                                  "9,アラーム音", _
                                                  "3,メッセージ", _
                                                  "6,予告", _
                                                  "1,MP3再生", _
                                                  "2,ファイル実行", _
                                                  "7,スリープ", _
                                                  "8,スリープ(復帰時刻)", _
                                                  "4,シャットダウン", _
                                                  "5,再起動"})
            End If

            ' 動作２初期化
            If _CbBx_Act2.Items.Count = 0 Then
                _CbBx_Act2.AddRange(New Object() {"0,何もしない", _
                                                  "9,アラーム音", _
                                                  "3,メッセージ", _
                                                  "1,MP3再生", _
                                                  "2,ファイル実行", _
                                                  "7,スリープ", _
                                                  "8,スリープ(復帰時刻)", _
                                                  "4,シャットダウン", _
                                                  "5,再起動"})
            End If

            Me.Location = New Point(wVLeft, wVTop)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "フォーム（VISIBLE CHANGED)"
    Private Sub Me_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles Me.VisibleChanged
        Try
            ' Each show raises the shared count of visible sub forms and each hide lowers it.
            ' _SubFormVisible is cleared only when the count returns to zero while _FormMain is
            ' visible, so the show and hide events must stay paired.
            If Me.Visible = True Then
                Me.Text = _VerStr & " 予定処理" & _
                                    " (" & _SelDate.ToString("M月d日") & ")"
                _SubFormCnt += 1
                _SubFormVisible = True
                Me.Owner = _FormCal
                ' Resetting on every show means any earlier selection is gone when the form is
                ' reopened.
                _Clr()
            Else
                _SubFormCnt -= 1
                If _FormMain.Visible = True AndAlso _SubFormCnt = 0 Then _SubFormVisible = False
                Me.Owner = Nothing
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#End Region

#Region "サブルーティン"
    Private Sub _Clr()
        Try
            ' IntTime takes the current time as an HHmmss integer. The pickers therefore start at
            ' the present time, unlike the offset hour that loading sets.
            _UD_DtTm1.IntTime = CInt(Now.ToString("HHmmss"))
            _L_OldDtTm1.Text = ""
            ' SelectedIndex -1 leaves no action chosen, so SelectedValue has no code until the
            ' user picks one.
            _CbBx_Act1.SelectedIndex = -1
            _L_Data1.Text = ""
            _UD_Before.Value = 0
            _UD_DtTm2.IntTime = CInt(Now.ToString("HHmmss"))
            _L_OldDtTm2.Text = ""
            _CbBx_Act2.SelectedIndex = -1
            _L_Data2.Text = ""
            ' An ID of "0" marks the inputs as a new entry; the update and delete buttons stay
            ' disabled until a row is chosen.
            _L_ID.Text = "0"
            _CbBx_Item.SelectedIndex = -1
            _TB_Comment.Text = ""
            _UD_Before.Enabled = False
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "[クリア]ボタン"
    Private Sub _B_Clr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _B_Clr.Click

        Try
            _Clr()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "[追加]ボタン"
    Private Sub _B_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _B_Add.Click

        Try
            _IsDirtyScd = True
            _InScdEdit = True
            ' _MkStrc returns Nothing after its message box when no item is chosen, and that
            ' result goes to _Add_Scd as it is.
            _DB._Add_Scd(_MkStrc())
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "[更新]ボタン"
    Private Sub _B_Upd_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles _B_Upd.Click
        Try
            If _LV_Scd.SelectedItems.Count = 0 Then Exit Sub
            _IsDirtyScd = True
            _InScdEdit = True
            ' Newer schemas identify the row by the ID inside the structure. Older ones are also
            ' given the start and end strings that _LV_Scd_SelectedChanged stored in the old time
            ' labels.
            If _DBVer > 5 Then
                _DB._Upd_Scd(_MkStrc())
            Else
                _DB._Upd_Scd(_MkStrc(), _L_OldDtTm1.Text, _L_OldDtTm2.Text)
            End If
            _B_Upd.Enabled = False
            _B_Del.Enabled = False
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "[削除]ボタン"
    Private Sub _B_Del_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles _B_Del.Click
        Try
            If _LV_Scd.SelectedItems.Count = 0 Then Exit Sub
            _IsDirtyScd = True
            _InScdEdit = True
            If _DBVer > 5 Then
                _DB._Del_Scd(_MkStrc())
            Else
                _DB._Del_Scd(_MkStrc(), _L_OldDtTm1.Text, _L_OldDtTm2.Text)
            End If
            ' Clearing after a delete resets the ID to "0", so a later Add cannot reuse the
            ' removed entry's fields.
            _Clr()
            _B_Upd.Enabled = False
            _B_Del.Enabled = False
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "[終了]ボタン"
    Private Sub _B_End_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _B_End.Click

        Try
            _InScdEdit = False
            _InMemoEdit = False
            ' Hiding triggers Me_VisibleChanged, which lowers the sub form count before the month
            ' is reloaded.
            Me.Hide()
            _DB._Read_Month()
            ' When _RstSelD is set, the calendar's active date goes back to _SelDateBak, and the
            ' flag is then reset so that this happens only once.
            If _RstSelD = True Then _FormCal._Cal.ActiveDate = _SelDateBak
            _RstSelD = False
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "入力内容から予定構造体を作成（アイテム未選択時-Nothing)"
    Private Function _MkStrc() As _ScdStrct
        Try
            Dim wDate As Integer
            Dim wDateTmpDt As Date
            Dim wRet As New _ScdStrct
            wRet._ID = CInt(_L_ID.Text)
            If _DBVer > 5 Then
                ' IntDate is a yyyymmdd integer. The custom format puts slashes between the digit
                ' groups, so 12345678 becomes "1234/56/78", and DateValue then parses that string.
                ' The seconds in the pickers are dropped because only Hour and Minute are added.
                wDate = _UD_DtTm1.IntDate
                wDateTmpDt = DateValue(wDate.ToString("0000/00/00"))
                wRet._DtTm1 = wDateTmpDt.AddHours(_UD_DtTm1.Hour).AddMinutes(_UD_DtTm1.Minute)
                wDate = _UD_DtTm2.IntDate
                wDateTmpDt = DateValue(wDate.ToString("0000/00/00"))
                wRet._DtTm2 = wDateTmpDt.AddHours(_UD_DtTm2.Hour).AddMinutes(_UD_DtTm2.Minute)
            Else
                ' The older schema ignores the picker dates and puts both times on _SelDate.
                wRet._DtTm1 = _SelDate.AddHours(_UD_DtTm1.Hour).AddMinutes(_UD_DtTm1.Minute)
                wRet._DtTm2 = _SelDate.AddHours(_UD_DtTm2.Hour).AddMinutes(_UD_DtTm2.Minute)
            End If
            If _CbBx_Item.SelectedIndex = -1 Then
                MsgBox("アイテムを選択して下さい")
                Return Nothing
            Else
                ' The item number is the list position plus one, so the first item is stored as 1.
                wRet._ItemNo = _CbBx_Item.SelectedIndex + 1
            End If

            wRet._Comment = _TB_Comment.Text

            wRet._BeginAct = CInt(_CbBx_Act1.SelectedValue)
            wRet._BeginActData = _L_Data1.Text
            ' The notice value is kept even when the start action is not 6; the action handler has
            ' already zeroed it in that case.
            wRet._BeginNotice = CInt(_UD_Before.Value)

            wRet._EndAct = CInt(_CbBx_Act2.SelectedValue)
            wRet._EndActData = _L_Data2.Text

            Return wRet
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return Nothing
    End Function
#End Region

#Region "リストビューの予定をクリックした際の状態遷移"
    Private Sub _LV_Scd_SelectedChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles _LV_Scd.SelectedIndexChanged
        Try
            ' Character positions 6–7 of the start and end columns hold the hour and 9–10 hold the
            ' minute. If those are "09" and "30", w_tmp is the yyyyMMdd of _SelDate followed by
            ' ".093000". The date always comes from _SelDate, not from the row.
            If _LV_Scd.Items.Count = 0 OrElse _LV_Scd.SelectedItems.Count = 0 Then Exit Sub
            Dim wItem As ListViewItem
            wItem = _LV_Scd.Items(_LV_Scd.SelectedIndices(0))
            Dim w_tmp As String
            w_tmp = _SelDate.ToString("yyyyMMdd") & "." & CInt(wItem.SubItems(0).Text.Substring(6, 2)).ToString("00") & CInt(wItem.SubItems(0).Text.Substring(9, 2)).ToString("00") & "00"
            _UD_DtTm1.Value = CDec(w_tmp)
            ' The rebuilt time string is kept as the old key that the older schema's update and
            ' delete calls need.
            _L_OldDtTm1.Text = w_tmp
            ' The action is set before its data and notice fields, because changing the action
            ' fires _CbBx_Act_Changed, which clears the data label and may zero the notice value.
            ' Reversing the order would lose the row's values.
            _CbBx_Act1.SelectedValue = _GetAct(wItem.SubItems(4).Text)
            _L_Data1.Text = wItem.SubItems(5).Text
            _UD_Before.Value = CInt(wItem.SubItems(6).Text)
            w_tmp = _SelDate.ToString("yyyyMMdd") & "." & CInt(wItem.SubItems(1).Text.Substring(6, 2)).ToString("00") & CInt(wItem.SubItems(1).Text.Substring(9, 2)).ToString("00") & "00"
            _UD_DtTm2.Value = CDec(w_tmp)
            _L_OldDtTm2.Text = w_tmp
            _CbBx_Act2.SelectedValue = _GetAct(wItem.SubItems(7).Text)
            _L_Data2.Text = wItem.SubItems(8).Text
            _L_ID.Text = wItem.SubItems(9).Text
            ' Column 2 holds the item's display text, which must match an entry in _CbBx_Item
            ' exactly to be selected.
            _CbBx_Item.SelectedItem = wItem.SubItems(2).Text
            _TB_Comment.Text = wItem.SubItems(3).Text
            _B_Upd.Enabled = True
            _B_Del.Enabled = True
            ' Repeats the enable rule of _CbBx_Act_Changed because that handler does not fire if
            ' the action text did not change.
            If CInt(Me._CbBx_Act1.SelectedValue) = 6 Then
                _UD_Before.Enabled = True
            Else
                _UD_Before.Enabled = False
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "動作形式変更時"
    Private Sub _CbBx_Act_Changed(ByVal sender As Object, ByVal e As EventArgs) _
        Handles _CbBx_Act1.TextChanged, _
                _CbBx_Act2.TextChanged

        Try
            Dim w_CbBx As ComboBox = CType(sender, ComboBox)
            ' The sender is told apart by the last character of its control name, so renaming the
            ' combo boxes would change which branch runs.
            If w_CbBx.Name.EndsWith("1") = True Then
                _L_Data1.Text = ""
                ' Only the notice action (code 6) uses the notice value; any other code resets it
                ' to 0 and locks the control.
                If CInt(_CbBx_Act1.SelectedValue) = 6 Then
                    _UD_Before.Enabled = True
                Else
                    _UD_Before.Value = 0
                    _UD_Before.Enabled = False
                End If
            Else
                _L_Data2.Text = ""
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "アイテム変更時"
    Private Sub _CbBx_Item_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _CbBx_Item.TextChanged

        Try
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "パラメータ（ファイル名）の変更"
    Private Sub _L_Data_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles _L_Data1.DragEnter, _
                _L_Data2.DragEnter

        Try
            ' These are action codes, not list positions: codes 1 and 2 are MP3 and file run, so
            ' reordering the lists does not change which actions accept a dropped file.
            If CType(sender, Label).Name = "_L_Data1" AndAlso (CInt(_CbBx_Act1.SelectedValue) <> 1 AndAlso CInt(_CbBx_Act1.SelectedValue) <> 2) Then Exit Sub
            If CType(sender, Label).Name = "_L_Data2" AndAlso (CInt(_CbBx_Act2.SelectedValue) <> 1 AndAlso CInt(_CbBx_Act2.SelectedValue) <> 2) Then Exit Sub
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _L_Data_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles _L_Data1.DragDrop, _
                _L_Data2.DragDrop
        Try
            Dim fileNames As String()
            If CType(sender, Label).Name = "_L_Data1" AndAlso (CInt(_CbBx_Act1.SelectedValue) <> 1 AndAlso CInt(_CbBx_Act1.SelectedValue) <> 2) Then Exit Sub
            If CType(sender, Label).Name = "_L_Data2" AndAlso (CInt(_CbBx_Act2.SelectedValue) <> 1 AndAlso CInt(_CbBx_Act2.SelectedValue) <> 2) Then Exit Sub
            ' Only the first dropped path is kept when several files are dropped at once.
            fileNames = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
            If CType(sender, Label).Name = "_L_Data1" Then
                _L_Data1.Text = fileNames(0)
            Else
                _L_Data2.Text = fileNames(0)
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "日付入力対応"

    Private Sub _UD_DtTm1_DateTimeChanged(ByVal sender As System.Object, _
                                          ByVal e As OzUD.DateTimeChangedEventArgs) _
        Handles _UD_DtTm1.DateTimeChanged
        Try
            If _Nop = True Then Exit Sub
            ' Keeps start less than or equal to end: moving the start past the end pulls the end
            ' up to the same value. Comparing the decimal values works because the date is the
            ' integer part and the time is the fraction.
            If _UD_DtTm1.Value > _UD_DtTm2.Value Then
                _Nop = True
                _UD_DtTm2.Value = _UD_DtTm1.Value
                _Nop = False
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _UD_DtTm2_DateTimeChanged(ByVal sender As System.Object, _
                                          ByVal e As OzUD.DateTimeChangedEventArgs) _
        Handles _UD_DtTm2.DateTimeChanged
        Try
            If _Nop = True Then Exit Sub
            ' The mirror rule: moving the end before the start pulls the start down to it.
            If _UD_DtTm1.Value > _UD_DtTm2.Value Then
                _Nop = True
                _UD_DtTm1.Value = _UD_DtTm2.Value
                _Nop = False
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region


#Region "前面表示"

    Public Sub _MeTop()
        Try
            ' Puts the window in the topmost z-order band through the Win32 SetWindowPos call,
            ' passing the flag value as it stands.
            SetWindowPos(Me.Handle, pos.HWND_TOPMOST, 0, 0, 0, 0, 1107)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Public Sub _MeShow()
        Try
            ' Wraps Show so that any failure is logged through _LogOut instead of reaching the
            ' caller.
            Me.Show()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

End Class
