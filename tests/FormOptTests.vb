Imports LorriVan
' 設定フォーム (Shift+F2) : 表示、OK、スタイルの変更
<Collection("UI")>
Public Class FormOptTests

    Private Shared Function Ini() As String
        Return File.ReadAllText(AppDir("LorriVan.txt"), Encoding.GetEncoding(932))
    End Function

    ''' <summary>プログラム側: 設定を開いて OK、スタイルを変え、メニューでアナログを切り替える</summary>
    Private Shared Function OpenOkAndChange() As String
        Dim out As New List(Of String)
        Dim menu = _FormMain.ContextMenuStrip.Items
        _Dsp()
        Application.DoEvents()
        _Write_Ini()
        Dim before = Ini()
        menu("_MI_Setting").PerformClick()
        Ctl(Of Button)(_FormOpt, "_B_OK").PerformClick()
        out.Add((before = Ini()) & " " & _FormOpt.Visible)

        menu("_MI_Setting").PerformClick()
        Dim w = _BMP.Width
        Ctl(Of CheckBox)(_FormOpt, "_ChkB_Digital").Checked = False
        out.Add(_RqDigital & " " & (_BMP.Width < w))
        Dim fonts = Ctl(Of ComboBox)(_FormOpt, "_CbBx_Font_Time")
        fonts.SelectedIndex = fonts.Items.Count - 1
        out.Add(_FontTime.FontFamily.Name = fonts.Text)
        Ctl(Of CheckBox)(_FormOpt, "_ChkB_Gen").Checked = True
        Ctl(Of CheckBox)(_FormOpt, "_ChkB_GenJ").Checked = True
        out.Add(_RqGen & " " & _RqGenJ)

        menu("_MI_Analog").PerformClick()
        out.Add(_RqAnalog & " " & Ctl(Of CheckBox)(_FormOpt, "_ChkB_Analog").Checked)
        Ctl(Of Button)(_FormOpt, "_B_Cnl").PerformClick()
        out.Add(_FormOpt.Visible.ToString)
        Return String.Join(";", out)
    End Function

    <Fact>
    Public Sub SettingsOpenOnTheValuesInForceAndChangesReachTheClock()
        Assert.Equal("True False;False True;True;False True;False False;False",
                     RunApp("LorriVan.exe", Sub(dir)
                                            End Sub, AddressOf OpenOkAndChange))
    End Sub

End Class
