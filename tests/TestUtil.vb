' テスト共通: プログラムを一時フォルダで起動する、DB の作成と読み出し、メッセージボックスを閉じる
Public Module TestUtil

    ''' <summary>ビルド出力 (両プログラムの exe が並ぶ)</summary>
    Public ReadOnly Property ExeDir As String
        Get
            ' The trailing separator is trimmed so callers can combine paths without a doubled
            ' slash.
            Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        End Get
    End Property

    ''' <summary>
    ''' プログラムを一時フォルダで起動する。prepare(dir) がそこにデータを置き、メインフォームが出たら
    ''' プログラムの AppDomain の中で body を実行してフォームを閉じる。after(dir) は終了後の確認。
    ''' body の戻り値を返す。
    ''' </summary>
    Public Function RunApp(exe As String, prepare As Action(Of String), body As Func(Of String), Optional after As Action(Of String) = Nothing) As String
        ' Each run gets its own folder, so parallel or leftover runs do not share settings or
        ' databases.
        Dim dir = Path.Combine(Path.GetTempPath(), "lv_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "BackUp"))
        ' Only these file types are copied next to the program, so the run starts without settings
        ' or databases unless prepare writes them.
        For Each f In Directory.GetFiles(ExeDir).Where(Function(n) {".dll", ".exe", ".config", ".sql", ".wav"}.Contains(Path.GetExtension(n)))
            File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
        Next
        Try
            prepare(dir)
            ' ApplicationBase is the temporary folder, so inside the domain BaseDirectory, and
            ' therefore AppDir, resolve there.
            Dim d = AppDomain.CreateDomain(exe, Nothing, New AppDomainSetup With {.ApplicationBase = dir, .ConfigurationFile = Path.Combine(dir, exe & ".config")})
            d.SetData("body", body)
            ' HookBody must run inside the new domain before ExecuteAssembly, so that its Idle
            ' handler is in place when the program's message loop starts.
            d.DoCallBack(AddressOf HookBody)
            ' This blocks until the program's entry point returns, which happens after HookBody
            ' closes the first form.
            d.ExecuteAssembly(Path.Combine(dir, exe))
            Dim err = CStr(d.GetData("error")), res = CStr(d.GetData("result"))
            Try
                ' after runs only when the body succeeded, so a body error is not hidden by a
                ' follow-on failure in the checks.
                If err Is Nothing Then after?.Invoke(dir)
            Finally
                Try
                    ' プログラムのワーカーは止まらないので、ドメインごと捨てる
                    AppDomain.Unload(d)
                Catch ex As Threading.ThreadAbortException
                    ' Unloading can raise ThreadAbortException on this thread. ResetAbort stops it
                    ' from ending the test thread.
                    Threading.Thread.ResetAbort()
                End Try
            End Try
            If err IsNot Nothing Then Throw New Xunit.Sdk.XunitException(err)
            Return res
        Finally
            Try
                ' Deletion is best effort; failures, for example from files still locked, are
                ' ignored.
                Directory.Delete(dir, True)
            Catch
            End Try
        End Try
    End Function

    ''' <summary>プログラム側: 最初のフォームが出たら body を一度だけ実行して閉じる</summary>
    Private Sub HookBody()
        ' h is declared first so the lambda can refer to itself and remove its own handler.
        Dim h As EventHandler = Nothing
        h = Sub()
                ' Idle can fire before any form opens; those calls wait for a later one.
                If Application.OpenForms.Count = 0 Then Return
                ' The handler is removed before the body runs, so a body that pumps messages
                ' cannot start it again.
                RemoveHandler Application.Idle, h
                Dim main = Application.OpenForms(0)
                Try
                    AppDomain.CurrentDomain.SetData("result", CType(AppDomain.CurrentDomain.GetData("body"), Func(Of String))())
                Catch ex As Exception
                    AppDomain.CurrentDomain.SetData("error", ex.ToString())
                End Try
                ' The form is closed whether the body succeeded or not, so the program always
                ' exits and ExecuteAssembly returns.
                main.Close()
            End Sub
        AddHandler Application.Idle, h
    End Sub

    ''' <summary>プログラムのフォルダ (_MyPath)</summary>
    Public Function AppDir(ParamArray names() As String) As String
        Return Path.Combine({AppDomain.CurrentDomain.BaseDirectory}.Concat(names).ToArray())
    End Function

    ''' <summary>版5 (と番号のない) 予定データベースの表</summary>
    Public Const V5Schema As String = "CREATE TABLE ItemMaster (ItemCd INTEGER, ItemName TEXT, ItemColor TEXT, ItemForeColor TEXT, ItemEnable BOOLEAN, ItemKana TEXT);
        CREATE TABLE ScheData (YMD DATETIME, Time1 INTEGER, Time2 INTEGER, ItemCd INTEGER, BeginScd INTEGER, EndScd INTEGER, Remark TEXT);
        CREATE TABLE ScheData2 (YMD DATETIME, Remark TEXT, RqsDt DATETIME);
        CREATE TABLE SpecialAction (YMD DATETIME, Time1 INTEGER, Begin_End INTEGER, ActData TEXT);
        CREATE TABLE Template (TemplateID DATETIME, TemplateDefault BOOLEAN, TemplateName TEXT);
        CREATE TABLE TemplateData (YMD DATETIME, Time1 INTEGER, Time2 INTEGER, ItemCd INTEGER, BeginScd INTEGER, EndScd INTEGER, Remark TEXT);
        CREATE TABLE TemplateData2 (YMD DATETIME, Remark TEXT);
        CREATE TABLE TemplateSA (YMD DATETIME, Time1 INTEGER, Begin_End INTEGER, ActData TEXT);
        "

    ''' <summary>セミコロン区切りの SQL を実行する (@p0, @p1 ... が args)</summary>
    Public Sub Exec(db As String, sql As String, ParamArray args() As Object)
        Using cn As New SQLiteConnection("Data Source=" & db)
            cn.Open()
            ' The whole script is one command with @p0, @p1 and so on bound from args by position.
            Using cmd As New SQLiteCommand(sql, cn)
                For i = 0 To args.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, args(i))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>行ごとに列を "|" で繋いだ文字列のリスト</summary>
    Public Function Rows(db As String, sql As String) As List(Of String)
        Dim l As New List(Of String)
        Using cn As New SQLiteConnection("Data Source=" & db)
            cn.Open()
            Using cmd As New SQLiteCommand(sql, cn), rd = cmd.ExecuteReader()
                Do While rd.Read()
                    Dim a(rd.FieldCount - 1) As String
                    For i = 0 To rd.FieldCount - 1
                        ' Dates are formatted with minutes only, so seconds in stored values do
                        ' not affect comparisons.
                        a(i) = If(TypeOf rd(i) Is Date, CDate(rd(i)).ToString("yyyy/MM/dd HH:mm"), rd(i).ToString())
                    Next
                    l.Add(String.Join("|", a))
                Loop
            End Using
        End Using
        Return l
    End Function

    ''' <summary>出荷するスキーマ (001_DBConvert/src/OzScheduler7.sql) から DB を作る</summary>
    Public Sub MakeV7(db As String)
        ' The schema script is read from the build output, not from the copied folder.
        Exec(db, File.ReadAllText(Path.Combine(ExeDir, "OzScheduler7.sql")))
    End Sub

    Public Sub WriteSjis(file As String, text As String)
        ' Code page 932 is Shift_JIS, the encoding the program's text files are read and compared
        ' in.
        IO.File.WriteAllText(file, text, Encoding.GetEncoding(932))
    End Sub

    ''' <summary>action の間に開くメッセージボックスを閉じ、その文を返す</summary>
    Public Function CloseMsgBoxes(action As Action) As List(Of String)
        Dim seen As New List(Of String)
        ' This timer ticks only while a message loop runs, so action must pump messages, as a
        ' modal message box does, for boxes to be closed.
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   ' OpenForms is copied to a list because closing a form changes
                                   ' the collection while it is being walked.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name.Contains("MessageBox") Then
                                           Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                           ' If the private text field is not found, fi is Nothing
                                           ' and Nothing is recorded instead of the text.
                                           seen.Add(CStr(fi?.GetValue(f)))
                                           f.Close()
                                       End If
                                   Next
                               End Sub
            t.Start()
            action()
            t.Stop()
        End Using
        Return seen
    End Function

    Public Function FindCtl(Of T As Control)(parent As Control, text As String) As T
        ' Only direct children are searched, and First throws if no control has that text.
        Return parent.Controls.OfType(Of T).First(Function(c) c.Text = text)
    End Function

    ''' <summary>フォームの中のコントロールを名前で探す</summary>
    Public Function Ctl(Of T As Control)(parent As Control, name As String) As T
        ' The search includes nested controls, and index 0 throws if the name is not found.
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>LorriVan.txt で予定データベースを使う設定にし、dir\scd に schema の DB を作る</summary>
    Public Function UseScheduler(dir As String, Optional extra As String = "") As String
        Dim scd = Path.Combine(dir, "scd")
        Directory.CreateDirectory(scd)
        ' extra is appended after the two fixed lines, so callers must end each extra line with
        ' their own vbCrLf.
        WriteSjis(Path.Combine(dir, "LorriVan.txt"), "Use Scheduler=True" & vbCrLf & "Scheduler Place=" & scd & vbCrLf & extra)
        Return scd
    End Function

End Module
