Imports LorriVan
' LorriVan の起動: 設定ファイル、予定データベースの検出、ホットキー
<Collection("UI")>
Public Class LorriVanStartTests

    Private Shared Function Start(prepare As Action(Of String), body As Func(Of String), Optional after As Action(Of String) = Nothing) As String
        ' Every start-up test runs the same executable; this wrapper only fixes the name.
        Return RunApp("LorriVan.exe", prepare, body, after)
    End Function

    ''' <summary>プログラム側: 設定を変えて書き、読み直して同じになること</summary>
    Private Shared Function WriteThenRead() As String
        _RqAnalog = False : _RqDigital = True : _Col_Border = Color.FromArgb(255, 1, 2, 3) : _RqScale = 1.5F
        _ScdDir = "/tmp/scd" : _StartVoice = "こんにちは" : _WeekdayList = New List(Of Integer)({2, 3})
        _PosMod(2) = New Point(3, -4) : _FontDate = New Font(_FontDate.FontFamily, 15, FontStyle.Bold Or FontStyle.Italic)
        _Write_Ini()
        ' The file is read as code page 932 so it can be compared with a second write later.
        Dim _Txt = File.ReadAllText(AppDir("LorriVan.txt"), Encoding.GetEncoding(932))
        ' Each value is changed to something different before reading, so the asserts below prove
        ' that _Read_Ini restored them.
        _RqAnalog = True : _Col_Border = Color.Red : _RqScale = 1 : _ScdDir = "" : _StartVoice = "" : _WeekdayList.Clear() : _PosMod(2) = Point.Empty
        _Read_Ini()
        Assert.False(_RqAnalog)
        Assert.Equal(Color.FromArgb(255, 1, 2, 3).ToArgb, _Col_Border.ToArgb)
        Assert.Equal(1.5F, _RqScale)
        Assert.Equal("/tmp/scd", _ScdDir)
        Assert.Equal("こんにちは", _StartVoice)
        Assert.Equal({2, 3}, _WeekdayList)
        Assert.Equal(New Point(3, -4), _PosMod(2))
        Assert.Equal(15.0F, _FontDate.Size)
        Assert.True(_FontDate.Bold AndAlso _FontDate.Italic)
        _Write_Ini()
        ' Writing again after the read must produce the same text, which shows that reading and
        ' writing round-trip without drift.
        Assert.Equal(_Txt, File.ReadAllText(AppDir("LorriVan.txt"), Encoding.GetEncoding(932)))
        Return ""
    End Function

    <Fact>
    Public Sub SettingsWrittenReadBackUnchanged()
        Start(Sub(dir)
              End Sub, AddressOf WriteThenRead)
    End Sub

    Private Shared Function Defaults() As String
        ' The fields are: border is red, scale, start voice, default interval, analog, digital,
        ' database version, and whether the main form is visible.
        Return String.Join("|", _Col_Border.ToArgb = Color.Red.ToArgb, _RqScale, _StartVoice, _DftIntv, _RqAnalog, _RqDigital, _DBVer, _FormMain.Visible)
    End Function

    <Fact>
    Public Sub NoSettingsFileGivesTheDesignersValuesAndStartsCleanly()
        Dim res = Start(Sub(dir)
                        End Sub, AddressOf Defaults,
                        Sub(dir)
                            ' Err.log に残るのはこの機械に無い Windows DLL と COM の呼出しだけ
                            Dim log = If(File.Exists(Path.Combine(dir, "Err.log")), File.ReadAllText(Path.Combine(dir, "Err.log")), "")
                            ' Only lines beginning with "System." are exception lines. Each one
                            ' must be a missing DLL, a missing entry point, or a failed COM
                            ' activation.
                            For Each l In log.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(x) x.StartsWith("System."))
                                Assert.True(l.StartsWith("System.DllNotFoundException") OrElse l.StartsWith("System.EntryPointNotFoundException") OrElse
                                            l.Contains("Unmanaged activation"), l)
                            Next
                            ' The after step runs once the program has exited, so the settings
                            ' file must have been created during that run.
                            Assert.True(File.Exists(Path.Combine(dir, "LorriVan.txt")))
                        End Sub)
        Assert.Equal("True|1|おはよう。今日は%date%、%dow%|1|True|True|0|True", res)
    End Sub

    Private Shared Function DBVer() As String
        ' The version must agree in the field, the options form label and the connection string.
        Return _DBVer & "|" & _FormOpt.Controls.Find("_L_5_DBVer", True)(0).Text & "|" & _DBStr.Contains("OzScheduler7.sqlite")
    End Function

    <Fact>
    Public Sub TheNewestDatabaseInSchedulerPlaceIsUsed()
        Dim scd As Action(Of String) =
            Sub(dir) WriteSjis(Path.Combine(dir, "LorriVan.txt"), "Use Scheduler=True" & vbCrLf & "Scheduler Place=" & Path.Combine(dir, "scd") & vbCrLf)
        ' A valid version 7 database sits beside an empty version 5 file, and version 7 is
        ' expected to be chosen.
        Assert.Equal("7|7|True", Start(Sub(dir)
                                           scd(dir)
                                           Directory.CreateDirectory(Path.Combine(dir, "scd"))
                                           MakeV7(Path.Combine(dir, "scd", "OzScheduler7.sqlite"))
                                           File.WriteAllText(Path.Combine(dir, "scd", "OzScheduler5.sqlite"), "")
                                       End Sub, AddressOf DBVer))
        ' With an empty folder the version is 0 and no connection string to a version 7 file is
        ' formed.
        Assert.Equal("0|0|False", Start(Sub(dir)
                                            scd(dir)
                                            Directory.CreateDirectory(Path.Combine(dir, "scd"))
                                        End Sub, AddressOf DBVer))
    End Sub

    ''' <summary>プログラム側: フックの KeyUp を Shift+F10, Shift+F2 で起こす</summary>
    Private Shared Function HotKeys() As String
        Dim raise = Sub(k As Keys)
                        ' VB stores an event's handlers in a hidden field named after the event
                        ' plus "Event". Invoking that delegate raises KeyUp without the real
                        ' keyboard hook.
                        Dim d = CType(GetType(OzKMHook.MyKeyMouseHook).GetField("KeyUpEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(_FormMain._MyHook), [Delegate])
                        d.DynamicInvoke(_FormMain._MyHook, New OzKMHook.MyHookEventArgs With {.KeyData = k})
                        Application.DoEvents()
                    End Sub
        ' Plain F10 comes first to show that Shift is needed: the stopwatch form must still be
        ' hidden afterwards.
        raise(Keys.F10)
        Dim before = _FormStopW.Visible
        raise(Keys.Shift Or Keys.F10)
        raise(Keys.Shift Or Keys.F2)
        ' 走っている計測をリセットすると、次の開始一回でまた走る
        For Each b In {"_B_Start1", "_B_Reset1", "_B_Start1"}
            Ctl(Of Button)(_FormStopW, b).PerformClick()
        Next
        Return before & "|" & _FormStopW.Visible & "|" & _FormOpt.Visible & "|" & Ctl(Of Button)(_FormStopW, "_B_Start1").Text
    End Function

    <Fact>
    Public Sub ShiftFunctionKeysOpenWhatTheMenuNames()
        Assert.Equal("False|True|True|停止", Start(Sub(dir)
                                                  End Sub, AddressOf HotKeys))
    End Sub

End Class
