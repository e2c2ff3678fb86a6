' Shows a month calendar of schedule data, lets the user open editors for a picked date through a
' right-click menu, and records where the window sits and how big it is. Load sets up the
' control's look, and each time the form is shown it jumps back to today's month and calls
' _DB._Read_Month again. A right-click stores the cell's date in _Requester. The menu's Opening
' handler and every item handler read that date back into _SelDate before they act. The forms
' share state through fields such as _SelDate, _PrvMon, _IsDirtyScd, _InScdEdit and _InMemoEdit.
Option Strict On   ' プロジェクトのプロパティでも設定可(警告が出る項目は必ず要修正)
Option Explicit On ' 同上

Imports System.IO
Imports System.ComponentModel

Public Class FormCal
    Private _RqSelDtBak As Boolean

    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

#Region "Initialize"

    ' ===============================================================================
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The date, text and title fonts share one size and weight, while the mark font is
            ' smaller and regular.
            _Cal.DateFont = New Font("MS UI Gothic", 12, FontStyle.Bold)
            _Cal.TextFont = New Font("MS UI Gothic", 12, FontStyle.Bold)
            _Cal.TitleFont = New Font("MS UI Gothic", 12, FontStyle.Bold)
            _Cal.MarkFont = New Font("MS UI Gothic", 8, FontStyle.Regular)
            _Cal.EnableActiveDateBackColor = True
            _Cal.ActiveDateBackColor = Color.Orange
            _Cal.EnableTodayBackColor = True
            _Cal.TodayBackColor = Color.Pink
            _Cal.DateShadowEnabled = True
            _Cal.DoubleClickEnabled = False
            _Cal.ShowToolTip = True
            _Cal.AllowImageDrop = True
            _Cal.CellImageOuterFit = False
            _Cal.TextAlign = ContentAlignment.TopCenter
            _Cal.CellImageOverColor = False
            ' Option Strict On forbids implicit narrowing, so the opacity setting must be
            ' converted to Short explicitly.
            _Cal.Opacity = CShort(_RqCalOpa)
            _Cal.ContextMenuStrip = _CMS_Cal
            _Cal.SundayStart = _RqStartSunday
            _Cal.JapaneseHeader = _RqJPHdr
            ' Starts on today, so _SelDate is valid before any cell has been clicked.
            _SelDate = Today
            Me.Text = _VerStr + " 予定カレンダー"
            ' An owned form stays above its owner and minimizes with it.
            Me.Owner = _FormMain
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' ===============================================================================
    Private Sub Me_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        Try
            ' VisibleChanged also fires on hide, so the reload only happens when the form becomes
            ' visible. Any month the user moved to earlier is dropped in favour of today's month.
            If Me.Visible = True Then
                ' StartYM encodes a month as year times 100 plus month, so the month always fills
                ' the last two digits.
                _Cal.StartYM = (Today.Year * 100) + Today.Month
                _DB._Read_Month()
                _Cal.ActiveDate = Today
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' ===============================================================================
    Private Sub Me_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        Try
            ' Nothing is recorded until startup has set _Inzed and a saved rectangle with non-zero
            ' size exists, so early layout events cannot overwrite saved values.
            If _Inzed = False OrElse
               _CalRect.Width = 0 OrElse
               _CalRect.Height = 0 Then Exit Sub

            _CalRect = Me.Bounds

            ' With several displays and follow-cursor on, only the first display holding the main
            ' form's point is checked. The offset is updated only when the calendar's top-left
            ' corner is on that same display, and otherwise the old offset is kept.
            If _IsMultiDisp = True AndAlso _RqFollowCursor = True Then
                For outLoop As Integer = 0 To _DispNum - 1
                    If _DispRectList(outLoop).Contains(_FormMainBoundX, _FormMainBoundY) Then
                        If _DispRectList(outLoop).Contains(_CalRect.X, _CalRect.Y) Then
                            _CalDistX = _CalRect.X - _CheckRect.X
                            _CalDistY = _CalRect.Y - _CheckRect.Y
                        End If
                        Exit For
                    End If
                Next
            Else
                ' The offset is relative to _CheckRect; for example, a calendar at X=500 with
                ' _CheckRect.X=200 stores _CalDistX=300.
                _CalDistX = _CalRect.X - _CheckRect.X
                _CalDistY = _CalRect.Y - _CheckRect.Y
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' ===============================================================================
    Private Sub Me_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            If _Inzed = False Then Exit Sub
            ' The size is saved only after initialization, like the location.
            _CalW = Me.Width
            _CalH = Me.Height
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' ===============================================================================
    Private Sub _B_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Close.Click
        Try
            ' Hiding instead of closing keeps this form instance alive to be shown again, because
            ' closing a non-modal form disposes it.
            Me.Hide() ' Close
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

    ' ===============================================================================
#Region "ContextMenu"

    ' ===============================================================================
    Private Sub _CMS_Cal_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _CMS_Cal.Opening
        Try
            ' Both edit items are hidden only when _RqScd is set and neither executable is found
            ' in _ScdDir; in every other case they are shown.
            If _RqScd = True AndAlso _
               Not File.Exists(_ScdDir + "\OzScheduler.exe") AndAlso _
               Not File.Exists(_ScdDir + "\LorriVan.exe") Then
                _MI_ScdEdit.Visible = False
                _MI_MemoEdit.Visible = False
            Else
                _MI_ScdEdit.Visible = True
                _MI_MemoEdit.Visible = True
            End If

            ' _Requester was set by the right-click handler, so the menu works on the clicked
            ' date.
            _SelDate = _Requester

            Dim PhotoDir As String
            Dim fExt As String
            Dim PictExist As Boolean
            Dim ShrtCut As IWshRuntimeLibrary.IWshShortcut
            Dim TgtPath As String

            ' The flag is cleared each time the menu opens, so the memo handler reloads the month
            ' only if something changed after this point.
            _IsDirtyScd = False
            PictExist = False

            ' Photos are looked up in a per-day folder named with the date as yyMMdd.
            PhotoDir = _ScdDir + "\Photos\" + _SelDate.ToString("yyMMdd")
            If Directory.Exists(PhotoDir) = True Then
                For Each MyFile As String In Directory.GetFiles(PhotoDir, "*.*")
                    fExt = Path.GetExtension(MyFile).ToLower
                    If fExt = ".lnk" Then
                        ' A shortcut counts only when its target file exists and the target's
                        ' extension is in a list. Broken links are skipped.
                        ShrtCut = CType(_Shell.CreateShortcut(MyFile), IWshRuntimeLibrary.IWshShortcut)

                        If Not File.Exists(ShrtCut.TargetPath) Then Continue For

                        TgtPath = ShrtCut.TargetPath
                        fExt = Path.GetExtension(TgtPath).ToLower

                        ' Extensions are lowercased before the lookup, and the first matching file
                        ' ends the search.
                        If _ExtList.Contains(fExt) OrElse _SPIExtList.Contains(fExt) Then
                            PictExist = True
                            Exit For
                        End If
                    Else
                        If _ExtList.Contains(fExt) OrElse _SPIExtList.Contains(fExt) Then
                            PictExist = True
                            Exit For
                        End If
                    End If
                Next
            End If
            ' The Preview item appears only when at least one picture file or valid picture
            ' shortcut was found.
            _MI_Preview.Visible = PictExist

            ' The cursor position when the menu opened is stored in _PVPoint.
            _PVPoint = System.Windows.Forms.Cursor.Position

            ' Old memo items are removed and the submenu is hidden, so it shows only when the
            ' refreshed list has entries.
            _MI_MemoSelect.DropDownItems.Clear()
            _MI_MemoSelect.Text = "メモ選択 (0)"
            _MI_MemoSelect.Visible = False

            _DB._Used_Memo_List()

            If _UseMemoList.Count > 0 Then
                _MI_MemoSelect.Visible = True

                ' At most 20 memos are listed. For example, 35 entries give the first 20 and the
                ' label "(20)", while 5 entries give all 5 and "(5)".
                If _UseMemoList.Count > 20 Then
                    _MI_MemoSelect.Text = "メモ選択 (20)"
                    For i As Integer = 0 To 19
                        _MI_MemoSelect.DropDownItems.Add(CStr(_UseMemoList.Item(i)))
                        ' Item names run _MI_SelMemo_00, _MI_SelMemo_01 and so on, using the same
                        ' index as the list.
                        _MI_MemoSelect.DropDownItems(i).Name = "_MI_SelMemo_" + i.ToString("00")
                        ' A click on an item adds that item's text as a memo through _WordClick2.
                        AddHandler _MI_MemoSelect.DropDownItems(i).Click, AddressOf _WordClick2
                    Next
                Else
                    _MI_MemoSelect.Text = "メモ選択 (" + _UseMemoList.Count.ToString + ")"
                    For i As Integer = 0 To _UseMemoList.Count - 1
                        _MI_MemoSelect.DropDownItems.Add(CStr(_UseMemoList.Item(i)))
                        _MI_MemoSelect.DropDownItems(i).Name = "_MI_SelMemo_" + i.ToString("00")
                        AddHandler _MI_MemoSelect.DropDownItems(i).Click, AddressOf _WordClick2
                    Next

                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' <summary>
    ' ContextMenu 予定処理
    ' </summary>
    ' ===============================================================================
    Private Sub _MI_ScdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_ScdEdit.Click
        Try
            _InScdEdit = True
            _InMemoEdit = False
            ' The current date is kept in _SelDateBak before the schedule form opens.
            _RstSelD = True
            _SelDateBak = _SelDate
            _SplDTxtD = ""
            _SplDTxtV = ""
            _DB._Read_Scd(_SelDate)
            _Cal.ActiveDate = _SelDate
            _FormScd.Text = "予定処理 " + _SelDate.ToString("yyyy/MM/dd")
            ' Show is non-modal, so the Finally block runs right after the form appears. That
            ' means _InScdEdit is already false while the schedule form may still be open.
            _FormScd.Show()
            _SetTopMost(9)
        Catch ex As Exception
            _LogOut(ex)
        Finally
            ' Runs even after an exception, so the calendar highlight goes back to the selected
            ' date and the edit flag is always cleared.
            _Cal.ActiveDate = _SelDate
            _InScdEdit = False
        End Try
    End Sub

    ' <summary>
    ' ContextMenu メモ処理
    ' </summary>
    ' ===============================================================================
    Private Sub _MI_MemoEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_MemoEdit.Click
        Try
            _InScdEdit = False
            _InMemoEdit = True
            _SelDate = _Requester

            _DB._Read_Memo()

            With _FormMemo
                ._B_Upd.Enabled = False
                ._B_Del.Enabled = False '20110801
                ._TB_Memo.Text = ""
                ._TB_Data.Text = ""
                ' The data box is shown only when _DBVer is above 6.
                If _DBVer > 6 Then
                    ._TB_Data.Visible = True
                Else
                    ._TB_Data.Visible = False
                End If
                ' Both range pickers start on the selected day as an eight-digit yyyyMMdd integer.
                ._UD_Start.IntDate = CInt(_SelDate.ToString("yyyyMMdd"))
                ._UD_End.IntDate = CInt(_SelDate.ToString("yyyyMMdd"))
                .Text = "メモ処理 " + _SelDate.ToString("yy/MM/dd")
                ' ShowDialog blocks until the memo form closes, so the dirty check below sees any
                ' change made in the dialog.
                .ShowDialog()
            End With

            If _IsDirtyScd = True Then
                _DB._Read_Month()
            End If
        Catch ex As Exception
            _LogOut(ex)
        Finally
            _Cal.ActiveDate = _SelDate
            _InMemoEdit = False
        End Try
    End Sub

    ' <summary>
    ' ContextMenu 予定表呼び出し
    ' </summary>
    ' ===============================================================================
    Private Sub _MI_CallScd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_CallScd.Click
        Try
            Dim cmd As New Process
            ' Starts the scheduler executable from _ScdDir with no arguments, then hides the
            ' calendar.
            cmd.StartInfo.FileName = _ScdDir + "\OzScheduler.exe"
            cmd.StartInfo.Arguments = ""
            cmd.Start()
            Me.Hide()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' <summary>
    ' ContextMenu 写真選択
    ' </summary>
    ' ===============================================================================
    Private Sub _MI_PicSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_PicSelect.Click
        Try
            _FormPicSel.Show()
            _Cal.ActiveDate = _SelDate
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' ===============================================================================
    Private Sub _MI_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_Preview.Click
        Try
            _PreView(True)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub


    ' ===============================================================================
    Public Sub _WordClick2(ByVal _Obj As Object, ByVal _EA As EventArgs)
        Try
            _SelDate = _Requester
            _InMemoEdit = True
            _IsDirtyScd = True
            _DB._Add_Memo(_SelDate, _SelDate, DirectCast(_Obj, ToolStripMenuItem).Text)
            _DB._Read_Month()
            _InMemoEdit = False
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

    ' <summary>
    ' 日付セルクリック
    ' </summary>
    ' ===============================================================================
#Region "Calendar"

    ' ===============================================================================
    Private Sub _Cal_Click(ByVal sender As System.Object, ByVal e As OzCalendar.OzCellEventArgs) Handles _Cal.CellClick
        Try
            ' A cell can belong to a neighbouring month shown in the grid. The data is reloaded
            ' only when the clicked month differs from _PrvMon.
            _SelDate = e.CellDate

            If _SelDate.Month <> _PrvMon Then
                _Cal.StartYM = (_SelDate.Year * 100) + _SelDate.Month
                _DB._Read_Month()
            End If

            ' _PrvMon is updated on every click, whether or not a reload happened.
            _PrvMon = _SelDate.Month
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' ===============================================================================
    Private Sub _Cal_RightClick(ByVal sender As Object, ByVal e As OzCalendar.OzCellEventArgs) Handles _Cal.CellRightClick
        Try
            ' Right-clicks are ignored while the menu, the schedule form or the memo form is
            ' already visible.
            If _CMS_Cal.Visible = True OrElse _FormScd.Visible = True OrElse _FormMemo.Visible = True Then Exit Sub

            _SelDate = e.CellDate
            ' Later menu handlers read the date from _Requester, because _SelDate can change
            ' before an item is chosen.
            _Requester = _SelDate
            _Cal.ActiveDate = _SelDate
            Dim p As New System.Drawing.Point(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y)
            ' Cursor.Position is in screen coordinates, and that is what
            ' ContextMenuStrip.Show(Point) expects.
            _CMS_Cal.Show(p)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' ===============================================================================
    Private Sub _Cal_MonthChanged(ByVal sender As Object, ByVal e As OzCalendar.OzCalendarEventArgs) Handles _Cal.MonthChanged
        Try
            ' The "0000/00" format turns a YYYYMM integer into "YYYY/MM", and "/01" is added to
            ' give the first day of that month.
            _SelDate = DateValue(e.CalendarYM.ToString("0000/00") + "/01")
            ' Unlike a cell click, _PrvMon is changed here only when the month actually differs.
            If _SelDate.Month <> _PrvMon Then
                _Cal.StartYM = (_SelDate.Year * 100) + _SelDate.Month
                _DB._Read_Month()
                _PrvMon = _SelDate.Month
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' ===============================================================================
    Private Sub _Cal_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _Cal.DragEnter
        Try
            ' Only file drops are accepted, and they are shown with the copy effect.
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' ===============================================================================
    Private Sub _Cal_CellDropFile(ByVal sender As Object, ByVal e As OzCalendar.OzCellEventArgs) Handles _Cal.CellDropFile
        Try
            Dim CellDate As Date = e.CellDate
            Dim CellFile As String = e.CellFile

            ' _DayPreview is set before _DropFile runs, together with the date of the cell the
            ' file was dropped on.
            _DayPreview = True
            _SelDate = CellDate
            _DropFile(CellFile)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

    Public Sub _MeTop()
        Try
            Const HWND_TOPMOST As Integer = -1
            Const HWND_TOP As Integer = 0
            Const SWP_NOSIZE As Integer = &H1
            Const SWP_NOMOVE As Integer = &H2
            Const SWP_NOACTIVATE As Integer = &H10
            Const SWP_SHOWWINDOW As Integer = &H40
            Const SWP_NOSENDCHANGING As Integer = &H400

            ' The flags leave position, size and activation unchanged and skip the changing
            ' message. The window is first placed among topmost windows with -1, then at the top
            ' of the Z-order with 0.
            SetWindowPos(Me.Handle, HWND_TOPMOST, 0, 0, 0, 0, SWP_NOMOVE Or SWP_NOSIZE Or SWP_NOACTIVATE Or SWP_SHOWWINDOW Or SWP_NOSENDCHANGING)
            SetWindowPos(Me.Handle, HWND_TOP, 0, 0, 0, 0, SWP_NOMOVE Or SWP_NOSIZE Or SWP_NOACTIVATE Or SWP_SHOWWINDOW Or SWP_NOSENDCHANGING)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Wraps Show so that any exception is logged instead of reaching the caller.
    ''' </summary>
    Public Sub _MeShow()
        Try
            Me.Show()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

End Class
