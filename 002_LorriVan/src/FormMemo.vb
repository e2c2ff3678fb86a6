' Lets the user add, update and delete memo records for the calendar's selected date (_SelDate)
' and optionally attach a URL or file path by drag and drop. Selecting a row in _LB_Memo copies
' the matching _Memo entry into the text boxes and date controls, and the Add, Update and Delete
' buttons send those values to _DB and then call _DB._Read_Memo. The list box index is used
' directly as an index into _Memo, so list order must match _Memo order. The date-range controls
' exist only when _DBVer is above 5. Every write sets _IsDirtyScd.
Imports System.IO

Public Class FormMemo

    ''' <summary>
    ''' Set by whichever DragEnter handler ran last and read by the DragDrop handler that follows,
    ''' so a drop is handled as a URL (True) or as a file list (False).
    ''' </summary>
    Private _DropURL As Boolean

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            '┏━━━━━━━━━━━━┓
            '*  タイトル名セット
            '┗━━━━━━━━━━━━┛
            Me.Text = _VerStr + " メモ処理"

            '所有者設定
            Me.Owner = _FormCal

            '┏━━━━━━━━━━━━━┓
            '*  DBバージョンチェック
            '┗━━━━━━━━━━━━━┛
            If _DBVer > 5 Then  '期間追加
                ' Range controls are shown but start disabled and unchecked; ticking _ChkB_Rng
                ' enables them through _ChkB_Rng_Changed.
                _ChkB_Rng.Visible = True
                _UD_Start.Visible = True
                _UD_End.Visible = True
                _L01.Visible = True
                '開始日～終了日     (UD_Start)～(UD_End)
                _UD_Start.Enabled = False
                _UD_End.Enabled = False
                _ChkB_Rng.Checked = False
            Else
                _ChkB_Rng.Visible = False
                _UD_Start.Visible = False
                _UD_End.Visible = False
                _L01.Visible = False
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return
    End Sub

    Private Sub Me_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            ' Runs on every show, not only on load, so the title follows a _SelDate that changed
            ' while the form was hidden.
            If Me.Visible = True Then
                '日付
                Me.Text = _VerStr + " メモ処理 (" + _SelDate.ToString("M月d日") + ")"
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return
    End Sub


    Private Sub _B_Clr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Clr.Click
        Try
            ' Clearing the check box also fires _ChkB_Rng_Changed, which disables both date
            ' controls; the explicit disables below keep the state right even if Checked was
            ' already False.
            _TB_Memo.Text = ""          'メモ内容
            _TB_Data.Text = ""          'URL等
            _ChkB_Rng.Checked = False   '期間
            '開始日～終了日           
            _UD_Start.Enabled = False
            _UD_End.Enabled = False
            '開始日
            _UD_Start.IntDate = _SelDate.ToString("yyyyMMdd")
            '終了日
            _UD_End.IntDate = _SelDate.ToString("yyyyMMdd")
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return
    End Sub


    Private Sub _B_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Add.Click
        Try
            ' An empty memo text is ignored. IntDate holds an eight-digit yyyyMMdd number, and the
            ' "0000/00/00" numeric format inserts literal slashes to give yyyy/MM/dd for
            ' DateValue. The dates are always taken from the date controls, which hold either
            ' _SelDate or the selected memo's range.
            If _TB_Memo.Text <> "" Then
                ' The flag is set before the call, so it stays True even if _DB._Add_Memo throws.
                _IsDirtyScd = True
                _DB._Add_Memo(DateValue(_UD_Start.IntDate.ToString("0000/00/00")), DateValue(_UD_End.IntDate.ToString("0000/00/00")), _TB_Memo.Text)
                _DB._Read_Memo()
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return
    End Sub


    Private Sub _B_Upd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Upd.Click
        Try
            ' Both a non-empty text and a selected row are required. The selected record's _MemoNo
            ' and its stored _Memo text are passed along with the edited text, so _DB receives
            ' both the old and the new content.
            If _TB_Memo.Text <> "" AndAlso _LB_Memo.SelectedIndex <> -1 Then
                _IsDirtyScd = True
                _DB._Upd_Memo(DateValue(_UD_Start.IntDate.ToString("0000/00/00")), DateValue(_UD_End.IntDate.ToString("0000/00/00")), _TB_Memo.Text, _Memo(_LB_Memo.SelectedIndices(0))._MemoNo, _Memo(_LB_Memo.SelectedIndices(0))._Memo)
                _DB._Read_Memo()
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return
    End Sub


    Private Sub _B_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Del.Click
        Dim StartDt As Date     '開始日
        Dim EndDt As Date       '終了日

        Try
            ' Unlike Update, the current text box content is passed instead of the stored memo
            ' text. Afterwards the inputs are reset to _SelDate in the same way as _B_Clr_Click.
            If _LB_Memo.SelectedItems.Count <> 0 Then
                _IsDirtyScd = True

                StartDt = DateValue(_UD_Start.IntDate.ToString("0000/00/00"))
                EndDt = DateValue(_UD_End.IntDate.ToString("0000/00/00"))
                _DB._Del_Memo(StartDt, EndDt, _Memo(_LB_Memo.SelectedIndices(0))._MemoNo, _TB_Memo.Text)

                _TB_Memo.Text = ""          'メモ内容
                _TB_Data.Text = ""          'URL等
                _ChkB_Rng.Checked = False   '期間
                '開始日～終了日           
                _UD_Start.Enabled = False
                _UD_End.Enabled = False
                '開始日
                _UD_Start.IntDate = _SelDate.ToString("yyyyMMdd")
                '終了日
                _UD_End.IntDate = _SelDate.ToString("yyyyMMdd")

                _DB._Read_Memo()
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return
    End Sub


    Private Sub _B_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Close.Click
        Try
            ' Closing ends the dialog (a dialog is hidden, not disposed, and its owner answers
            ' again); the calendar then moves to _SelDate.
            Me.Close()
            _FormCal._Cal.ActiveDate = _SelDate
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return
    End Sub


    Private Sub _ChkB_Rng_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ChkB_Rng.CheckedChanged
        Dim idx As Integer  '選択レコード

        Try
            '開始日～終了日           
            _UD_Start.Enabled = _ChkB_Rng.Checked
            _UD_End.Enabled = _ChkB_Rng.Checked
            ' Only when the box is being ticked with a row selected are the date controls filled
            ' from that record's range; unticking leaves the shown dates as they are.
            If _ChkB_Rng.Checked = True AndAlso _LB_Memo.Items.Count > 0 AndAlso _LB_Memo.SelectedItems.Count > 0 Then
                idx = _LB_Memo.SelectedIndices(0)
                '開始日
                _UD_Start.IntDate = _Memo(idx)._StartDt.ToString("yyyyMMdd")
                '終了日
                _UD_End.IntDate = _Memo(idx)._EndDt.ToString("yyyyMMdd")
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return
    End Sub


    Private Sub _LB_Memo_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _LB_Memo.SelectedIndexChanged
        Dim idx As Integer  'レコードNo
        Dim wk1Str As String

        Try
            '項目が存在しない場合は戻る
            If _MemoCnt = 0 Then
                Exit Try
            End If

            ' Deselection resets the inputs to _SelDate; setting Checked to False also disables
            ' the date controls through _ChkB_Rng_Changed.
            If _LB_Memo.SelectedItems.Count = 0 Then
                _TB_Memo.Text = ""          'メモ内容
                _TB_Data.Text = ""          'URL等
                _ChkB_Rng.Checked = False   '期間
                '開始日～終了日           
                _UD_Start.IntDate = _SelDate.ToString("yyyyMMdd")
                _UD_End.IntDate = _SelDate.ToString("yyyyMMdd")
            Else
                idx = _LB_Memo.SelectedIndices(0)
                ' The selected record is also kept in the shared _WkStrct_Memo.
                _WkStrct_Memo = _Memo(idx)
                '選択行の情報表示
                _TB_Memo.Text = _WkStrct_Memo._Memo 'メモ内容
                _TB_Data.Text = _WkStrct_Memo._MemoData 'URL等
                If _Memo(idx)._MemoData = "" Then
                    _TB_Data.Text = ""          'URL等
                End If

                ' Update and Delete are enabled here once a row is selected; nothing in this form
                ' disables them again.
                _B_Upd.Enabled = True
                _B_Del.Enabled = True
                '***** DBバージョンチェック *****
                If _DBVer > 5 Then  '期間追加
                    wk1Str = _Memo(idx)._Memo
                    If _Memo(idx)._StartDt <> _Memo(idx)._EndDt Then
                        _ChkB_Rng.Checked = True
                    Else
                        _ChkB_Rng.Checked = False
                    End If
                    '開始日～終了日
                    '開始日
                    _UD_Start.IntDate = _Memo(idx)._StartDt.ToString("yyyyMMdd")
                    '終了日
                    _UD_End.IntDate = _Memo(idx)._EndDt.ToString("yyyyMMdd")
                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return
    End Sub


    Private Sub _UD_Start_LKeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _UD_Start.Leave
        Try
            '**** UD_Start ****
            If _UD_Start.Value > _UD_End.Value Then
                _UD_Start.Value = _UD_End.Value
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return
    End Sub


    Private Sub _UD_End_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _UD_End.Leave
        Try
            '**** UD_End ****
            If _UD_End.Value < _UD_Start.Value Then
                _UD_End.Value = _UD_Start.Value
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return
    End Sub


    Private Sub _TB_Memo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _TB_Memo.TextChanged
        Try
            '**** メモ        (TB_Memo)
            If _TB_Memo.Text.Contains("\\\") = True Then
                _TB_Memo.Text = _TB_Memo.Text.Replace("\\\", "|")
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return
    End Sub


    Private Sub _TB_Memo_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _TB_Memo.DragEnter
        Try
            ' Browser URL formats are checked before FileDrop, so data offering both is treated as
            ' a URL. Any other data is refused with DragDropEffects.None.
            If e.Data.GetDataPresent("UniformResourceLocator") OrElse e.Data.GetDataPresent("UniformResourceLocatorW") Then
                e.Effect = DragDropEffects.Copy
                _DropURL = True
            ElseIf e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
                _DropURL = False
            Else
                e.Effect = DragDropEffects.None
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return
    End Sub


    Private Sub _TB_Memo_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _TB_Memo.DragDrop
        Dim strArr(0) As String
        Dim Wk1Str As String

        Try

            If _DropURL = True Then
                ' For a URL, the text form of the drop is stored. For files, only the first path
                ' of the dropped list is kept.
                Wk1Str = e.Data.GetData(DataFormats.Text).ToString()
                strArr(0) = ""
            Else
                strArr = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())
                Wk1Str = ""
            End If

            If _DropURL = True Then
                ' Existing memo text is kept; "URL" or "File" is only a default label for an empty
                ' memo.
                If _TB_Memo.Text = "" Then
                    _TB_Memo.Text = "URL"
                End If
                _TB_Data.Text = Wk1Str
            Else
                If _TB_Memo.Text = "" Then
                    _TB_Memo.Text = "File"
                End If
                _TB_Data.Text = strArr(0)
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return
    End Sub


    Private Sub _TB_Data_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _TB_Data.DragEnter
        Try
            If e.Data.GetDataPresent("UniformResourceLocator") OrElse e.Data.GetDataPresent("UniformResourceLocatorW") Then
                e.Effect = DragDropEffects.Copy
                _DropURL = True
            ElseIf e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
                _DropURL = False
            Else
                e.Effect = DragDropEffects.None
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return
    End Sub


    Private Sub _TB_Data_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _TB_Data.DragDrop
        Dim strArr(0) As String
        Dim Wk1Str As String

        Try
            If _DropURL = True Then
                Wk1Str = e.Data.GetData(DataFormats.Text).ToString()
                strArr(0) = ""
            Else
                strArr = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())
                Wk1Str = ""
            End If

            If _DropURL = True Then
                If _TB_Memo.Text = "" Then
                    _TB_Memo.Text = "URL"
                End If
                _TB_Data.Text = Wk1Str
            Else
                If _TB_Memo.Text = "" Then
                    ' Unlike the memo box drop, the default label here includes the file name
                    ' without folder or extension, for example "File:report" for a dropped
                    ' report.txt.
                    _TB_Memo.Text = "File:" + Path.GetFileNameWithoutExtension(strArr(0))
                End If
                _TB_Data.Text = strArr(0)
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return
    End Sub


    Public Sub _MeTop()
        Try
            ' Pins the form above non-topmost windows. The position and size arguments are zero
            ' and are left to the flag value passed in the last argument.
            SetWindowPos(Me.Handle, pos.HWND_TOPMOST, 0, 0, 0, 0, 1107)
        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return
    End Sub


    Public Sub _MeShow()
        Try
            ' Uses Show rather than ShowDialog, so the form is modeless and the calendar form
            ' stays usable while it is open.
            Me.Show()

        Catch ex As Exception
            _LogOut(ex)
        End Try
        Return
    End Sub
End Class
