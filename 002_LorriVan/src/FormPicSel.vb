' Lets the user browse folders and pick an image, then files that image for the selected day as a
' Windows shortcut. Choosing a folder in the tree repoints the list view, whose completion and
' selection events refill _ImgList and _SelImgList. OK needs a non-empty list and a selection; it
' hides the form, passes the first selected file to _SelImg, and then has _DB reread the month.
' Errors in every handler go to _LogOut rather than propagating.
Imports System.IO
Public Class FormPicSel
    ' 画像一覧
    Private _ImgList As New List(Of String)

    ' 選択された画像
    Private _SelImgList As New List(Of String)

    ' 初期化処理
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' タイトルをセット
            Me.Text = _VerStr & " 画像選択"

            ' Making the main form the owner keeps this window above it and minimises it along
            ' with it.
            Me.Owner = _FormMain

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' フォーム再表示処理
    Private Sub Me_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            If Me.Visible Then
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' OK ボタン
    Private Sub _B_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_OK.Click
        Try
            ' チェックされた！
            If (_ImgList Is Nothing) OrElse _
                (_ImgList.Count = 0) OrElse _
                (_LV_PicSel.Items.Count = 0) Then
                ' Returning here skips Hide, so the dialog stays open until the user picks
                ' something or cancels.
                Exit Sub
            Else
                '選択された行を採る
                If _LV_PicSel.SelectedIndices.Count = 0 Then Exit Sub
            End If

            '終了
            Me.Hide()

            ' 選択された画像をコピー
            _SelImg(_SelImgList(0))

            ' 再読込
            _DB._Read_Month()

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub


    ' Cancel ボタン
    Private Sub _B_Cnl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _B_Cnl.Click
        Try
            '終了
            Me.Hide()

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' 選択された画像をコピー
    Public Sub _SelImg(ByVal _ImgFile As String)
        Try
            ' ファイルがなければ終わり
            If IO.File.Exists(_ImgFile) = False Then
                ' A missing source file ends quietly, so no shortcut is created and nothing is
                ' reported.
                Exit Sub
            End If

            ' 保存するディレクトリ
            Dim _DispPath As String = _ScdDir & "\Photos\" & _SelDate.ToString("yyMMdd")
            ' There is one folder per day, named from _SelDate as two-digit year, month and day,
            ' under _ScdDir\Photos.
            If IO.Directory.Exists(_DispPath) = False Then IO.Directory.CreateDirectory(_DispPath)

            ' ファイル検査
            Dim _ns As String = System.IO.Path.GetExtension(_ImgFile).ToLower
            ' A picked .lnk is resolved through the shell, so the new shortcut points at the real
            ' file rather than at another shortcut. A link whose target is missing ends the call.
            If _ns = ".lnk" Then
                Dim _Link As IWshRuntimeLibrary.IWshShortcut
                _Link = _Shell.CreateShortcut(_ImgFile)
                If IO.File.Exists(_Link.TargetPath) = False Then
                    Exit Sub
                Else
                    _ImgFile = _Link.TargetPath
                    _ns = System.IO.Path.GetExtension(_ImgFile).ToLower
                End If
            End If

            ' The extension is lower-cased above, so it is matched against both lists
            ' case-insensitively; a file must appear in at least one of them.
            If _ExtList.Contains(_ns) = False _
                AndAlso _SPIExtList.Contains(_ns) = False Then
                Exit Sub
            End If

            ' 新規登録
            For ii As Integer = 1 To 100
                ' The three-digit pad turns ii = 7 into 9999_007, giving candidates 9999_001 to
                ' 9999_100.
                Dim _DispFile As String = "9999_" & ii.ToString("000")
                ' The wildcard matches any extension, so a file of any type already using the base
                ' name blocks it. If all 100 names are taken, the loop ends without creating
                ' anything.
                If (System.IO.Directory.GetFiles(_DispPath, _DispFile & ".*").Length = 0) Then

                    'か空いているファイル名を発見したので、リンクを作る
                    Dim _Link As IWshRuntimeLibrary.IWshShortcut
                    _Link = _Shell.CreateShortcut(_DispPath & "\" & _DispFile & ".lnk")
                    _Link.TargetPath = _ImgFile
                    _Link.Save()
                    Exit For
                End If
            Next

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' ディレクトリ選択
    Private Sub _TV_PicSel_Changed(ByVal sender As Object, ByVal e As OzDirTV.OzDirectoryChangedEventArgs) Handles _TV_PicSel.OzDirectoryChanged
        Try
            ' For a link entry, the list view is sent to the link's target directory instead of
            ' the link itself.
            If e.DirectoryLink = True Then
                ' リンク元へ移動
                _LV_PicSel.OzDirectory = e.LinkDirectory
            Else
                ' 他
                _LV_PicSel.OzDirectory = e.SelectedDirectory
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '****** ファイル一覧完了
    Private Sub _LV_PicSel_Completed(ByVal sender As Object, ByVal e As OzTNLV.OzMakeListViewCompletedEventArgs) Handles _LV_PicSel.OzMakeListViewCompleted
        Try
            ' The list is cleared before the null check, so an empty result leaves _ImgList empty
            ' and OK then refuses.
            _ImgList.Clear()
            If e.AllFiles Is Nothing Then Exit Sub

            For Each ss As String In e.AllFiles
                If ss = "" Then
                Else
                    _ImgList.Add(ss)
                End If
            Next

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ' 選択
    Private Sub _LV_PicSel_IndexChanged(ByVal sender As Object, ByVal e As OzTNLV.OzSelectedIndexChangedEventArgs) Handles _LV_PicSel.OzSelectedIndexChanged
        Try
            ' Cleared first, so a null or all-empty selection leaves nothing for OK to use.
            _SelImgList.Clear()
            If e.SelectedFile Is Nothing Then Exit Sub

            For Each ss As String In e.SelectedFile
                If ss = "" Then
                Else
                    _SelImgList.Add(ss)
                End If
            Next

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

End Class
