' Dialog where the user either adds a new task or schedules an entry from a chosen time and text.
' On its first showing it centres itself on the first rectangle in _DispRectList, or on the
' primary screen when that list is empty. Showing and hiding update a shared count of visible
' sub-forms. OK hides the dialog and then passes control to _FormOpt or to _FormTempTim.
Imports OzUD

Public Class FormDropItem
    Dim _First As Boolean

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = _VerStr & " ドロップアイテムの登録"
            Me.Owner = _FormMain
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub Me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' _First ensures centring happens only on the first Shown, so later showings keep any
            ' position the user moved it to.
            If _First Then
                Exit Sub
            End If

            _First = True


            Dim _ScX As Integer
            Dim _ScY As Integer
            Dim _MySt_X As Integer
            Dim _MySt_Y As Integer
            Dim _Wd_Msg As Integer
            Dim _Ht_Msg As Integer


            ' Example: a rectangle with Left 1920 and Width 1920, and a form 400 wide, gives X =
            ' 1920 + (1920 - 400) / 2 = 2680.
            If 0 < _DispRectList.Count Then
                _ScX = _DispRectList(0).Left
                _ScY = _DispRectList(0).Top
                _Wd_Msg = _DispRectList(0).Width
                _Ht_Msg = _DispRectList(0).Height
                _MySt_X = _ScX + CInt((_Wd_Msg - Me.Width) / 2)
                _MySt_Y = _ScY + CInt((_Ht_Msg - Me.Height) / 2)
            Else
                _Wd_Msg = Screen.PrimaryScreen.Bounds.Width
                _Ht_Msg = Screen.PrimaryScreen.Bounds.Height
                _MySt_X = CInt((_Wd_Msg - Me.Width) / 2)
                _MySt_Y = CInt((_Ht_Msg - Me.Height) / 2)
            End If
            Me.Location = New System.Drawing.Point(_MySt_X, _MySt_Y)


        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub Me_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            If Me.Visible Then
                ' _SubFormVisible clears only when the count returns to zero while the main form
                ' is visible.
                _SubFormCnt = _SubFormCnt + 1
                _SubFormVisible = True
            Else
                _SubFormCnt = _SubFormCnt - 1
                If _FormMain.Visible AndAlso _SubFormCnt = 0 Then
                    _SubFormVisible = False
                End If
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _B_Cnl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Cnl.Click
        Me.Hide()
    End Sub

    Private Sub _B_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_OK.Click
        ' Hiding first runs VisibleChanged and lowers the count before another form opens.
        Me.Hide()
        If _RB_Task.Checked Then
            _FormOpt._Add_New_Task()
        Else
            ' Empty text skips scheduling, so OK just closes the dialog.
            If _TB_DropItem.Text <> "" Then
                ' _FormTempTim is shown before its first-row controls are filled in.
                _FormTempTim.Show()
                _SetTopMost(4)
                _FormTempTim._UD_Target_01.Value = _UD_Time.Value
                _FormTempTim._CbBx_Act_01.SelectedValue = 2
                _FormTempTim._TB_Data_01.Text = _TB_DropItem.Text
            End If
        End If
    End Sub

    Public Sub _MeTop()
        Try
            ' Any failure in the window call is logged rather than raised.
            SetWindowPos(Me.Handle, pos.HWND_TOPMOST, 0, 0, 0, 0, &H453)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Public Sub _MeShow()
        Try
            Me.Show()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

End Class
