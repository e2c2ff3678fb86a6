Option Strict On
Option Explicit On

Partial Public Class FormOpt
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード"

    'メモ: 以下のプロシージャは、Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Me._ChkB_BaseWeekday_Task_Tue.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_BaseWeekday_Task_Tue.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_BaseWeekday_Task_Tue.Location = New System.Drawing.Point(105, 28)
        Me._ChkB_BaseWeekday_Task_Tue.Name = "_ChkB_BaseWeekday_Task_Tue"
        Me._ChkB_BaseWeekday_Task_Tue.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_BaseWeekday_Task_Tue.TabIndex = 3
        Me._ChkB_BaseWeekday_Task_Tue.UseVisualStyleBackColor = True
        '
        '_ChkB_BaseWeekday_Task_Wed
        '
        Me._ChkB_BaseWeekday_Task_Wed.AutoSize = True
        Me._ChkB_BaseWeekday_Task_Wed.Checked = True
        Me._ChkB_BaseWeekday_Task_Wed.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_BaseWeekday_Task_Wed.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_BaseWeekday_Task_Wed.Location = New System.Drawing.Point(125, 28)
        Me._ChkB_BaseWeekday_Task_Wed.Name = "_ChkB_BaseWeekday_Task_Wed"
        Me._ChkB_BaseWeekday_Task_Wed.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_BaseWeekday_Task_Wed.TabIndex = 4
        Me._ChkB_BaseWeekday_Task_Wed.UseVisualStyleBackColor = True
        '
        '_ChkB_Bold_Date
        '
        Me._ChkB_Bold_Date.AutoSize = True
        Me._ChkB_Bold_Date.Checked = True
        Me._ChkB_Bold_Date.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_Bold_Date.Location = New System.Drawing.Point(6, 12)
        Me._ChkB_Bold_Date.Name = "_ChkB_Bold_Date"
        Me._ChkB_Bold_Date.Size = New System.Drawing.Size(48, 16)
        Me._ChkB_Bold_Date.TabIndex = 1
        Me._ChkB_Bold_Date.Text = "太字"
        Me._ChkB_Bold_Date.UseVisualStyleBackColor = True
        '
        '_ChkB_Bold_Msg_Scd
        '
        Me._ChkB_Bold_Msg_Scd.AutoSize = True
        Me._ChkB_Bold_Msg_Scd.Location = New System.Drawing.Point(6, 12)
        Me._ChkB_Bold_Msg_Scd.Name = "_ChkB_Bold_Msg_Scd"
        Me._ChkB_Bold_Msg_Scd.Size = New System.Drawing.Size(48, 16)
        Me._ChkB_Bold_Msg_Scd.TabIndex = 1
        Me._ChkB_Bold_Msg_Scd.Text = "太字"
        Me._ChkB_Bold_Msg_Scd.UseVisualStyleBackColor = True
        '
        '_ChkB_Bold_Msg_Timer
        '
        Me._ChkB_Bold_Msg_Timer.AutoSize = True
        Me._ChkB_Bold_Msg_Timer.Location = New System.Drawing.Point(6, 12)
        Me._ChkB_Bold_Msg_Timer.Name = "_ChkB_Bold_Msg_Timer"
        Me._ChkB_Bold_Msg_Timer.Size = New System.Drawing.Size(48, 16)
        Me._ChkB_Bold_Msg_Timer.TabIndex = 1
        Me._ChkB_Bold_Msg_Timer.Text = "太字"
        Me._ChkB_Bold_Msg_Timer.UseVisualStyleBackColor = True
        '
        '_ChkB_Bold_Time
        '
        Me._ChkB_Bold_Time.AutoSize = True
        Me._ChkB_Bold_Time.Checked = True
        Me._ChkB_Bold_Time.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_Bold_Time.Location = New System.Drawing.Point(6, 12)
        Me._ChkB_Bold_Time.Name = "_ChkB_Bold_Time"
        Me._ChkB_Bold_Time.Size = New System.Drawing.Size(48, 16)
        Me._ChkB_Bold_Time.TabIndex = 1
        Me._ChkB_Bold_Time.Text = "太字"
        Me._ChkB_Bold_Time.UseVisualStyleBackColor = True
        '
        '_ChkB_Bold_Weather
        '
        Me._ChkB_Bold_Weather.AutoSize = True
        Me._ChkB_Bold_Weather.Checked = True
        Me._ChkB_Bold_Weather.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_Bold_Weather.Location = New System.Drawing.Point(6, 12)
        Me._ChkB_Bold_Weather.Name = "_ChkB_Bold_Weather"
        Me._ChkB_Bold_Weather.Size = New System.Drawing.Size(48, 16)
        Me._ChkB_Bold_Weather.TabIndex = 1
        Me._ChkB_Bold_Weather.Text = "太字"
        Me._ChkB_Bold_Weather.UseVisualStyleBackColor = True
        '
        '_ChkB_Conf
        '
        Me._ChkB_Conf.AutoSize = True
        Me._ChkB_Conf.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._ChkB_Conf.Location = New System.Drawing.Point(9, 208)
        Me._ChkB_Conf.Name = "_ChkB_Conf"
        Me._ChkB_Conf.Size = New System.Drawing.Size(108, 16)
        Me._ChkB_Conf.TabIndex = 15
        Me._ChkB_Conf.Text = "シャットダウン確認"
        Me._TT.SetToolTip(Me._ChkB_Conf, "シャットダウン時に確認ダイアログを出すか")
        Me._ChkB_Conf.UseVisualStyleBackColor = True
        '
        '_ChkB_ConfDown
        '
        Me._ChkB_ConfDown.AutoSize = True
        Me._ChkB_ConfDown.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._ChkB_ConfDown.Location = New System.Drawing.Point(9, 208)
        Me._ChkB_ConfDown.Name = "_ChkB_ConfDown"
        Me._ChkB_ConfDown.Size = New System.Drawing.Size(108, 16)
        Me._ChkB_ConfDown.TabIndex = 58
        Me._ChkB_ConfDown.Text = "シャットダウン確認"
        Me._TT.SetToolTip(Me._ChkB_ConfDown, "シャットダウン等の確認ダイアログ")
        Me._ChkB_ConfDown.UseVisualStyleBackColor = True
        '
        '_ChkB_Debug
        '
        Me._ChkB_Debug.AutoSize = True
        Me._ChkB_Debug.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Debug.Location = New System.Drawing.Point(7, 37)
        Me._ChkB_Debug.Name = "_ChkB_Debug"
        Me._ChkB_Debug.Size = New System.Drawing.Size(88, 16)
        Me._ChkB_Debug.TabIndex = 50
        Me._ChkB_Debug.TabStop = False
        Me._ChkB_Debug.Text = "デバッグモード"
        Me._TT.SetToolTip(Me._ChkB_Debug, "各項目の内部的なサイズを表示")
        Me._ChkB_Debug.UseVisualStyleBackColor = True
        '
        '_ChkB_Digital
        '
        Me._ChkB_Digital.AutoSize = True
        Me._ChkB_Digital.Checked = True
        Me._ChkB_Digital.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_Digital.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Digital.Location = New System.Drawing.Point(77, 201)
        Me._ChkB_Digital.Name = "_ChkB_Digital"
        Me._ChkB_Digital.Size = New System.Drawing.Size(62, 16)
        Me._ChkB_Digital.TabIndex = 11
        Me._ChkB_Digital.Text = "デジタル"
        Me._TT.SetToolTip(Me._ChkB_Digital, "デジタル部分の有無")
        Me._ChkB_Digital.UseVisualStyleBackColor = True
        '
        '_ChkB_Disp_DoW_Date
        '
        Me._ChkB_Disp_DoW_Date.AutoSize = True
        Me._ChkB_Disp_DoW_Date.Checked = True
        Me._ChkB_Disp_DoW_Date.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_Disp_DoW_Date.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Disp_DoW_Date.Location = New System.Drawing.Point(14, 297)
        Me._ChkB_Disp_DoW_Date.Name = "_ChkB_Disp_DoW_Date"
        Me._ChkB_Disp_DoW_Date.Size = New System.Drawing.Size(80, 16)
        Me._ChkB_Disp_DoW_Date.TabIndex = 14
        Me._ChkB_Disp_DoW_Date.Text = "曜日(日付)"
        Me._TT.SetToolTip(Me._ChkB_Disp_DoW_Date, "曜日(日付の後)")
        Me._ChkB_Disp_DoW_Date.UseVisualStyleBackColor = True
        '
        '_ChkB_Disp_DoW_Time
        '
        Me._ChkB_Disp_DoW_Time.AutoSize = True
        Me._ChkB_Disp_DoW_Time.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Disp_DoW_Time.Location = New System.Drawing.Point(14, 329)
        Me._ChkB_Disp_DoW_Time.Name = "_ChkB_Disp_DoW_Time"
        Me._ChkB_Disp_DoW_Time.Size = New System.Drawing.Size(80, 16)
        Me._ChkB_Disp_DoW_Time.TabIndex = 18
        Me._ChkB_Disp_DoW_Time.Text = "曜日(時間)"
        Me._TT.SetToolTip(Me._ChkB_Disp_DoW_Time, "曜日(時刻の後)")
        Me._ChkB_Disp_DoW_Time.UseVisualStyleBackColor = True
        '
        '_ChkB_DotDoW
        '
        Me._ChkB_DotDoW.AutoSize = True
        Me._ChkB_DotDoW.Enabled = False
        Me._ChkB_DotDoW.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_DotDoW.Location = New System.Drawing.Point(14, 377)
        Me._ChkB_DotDoW.Name = "_ChkB_DotDoW"
        Me._ChkB_DotDoW.Size = New System.Drawing.Size(95, 16)
        Me._ChkB_DotDoW.TabIndex = 21
        Me._ChkB_DotDoW.Text = "コロンを曜日色"
        Me._ChkB_DotDoW.UseVisualStyleBackColor = True
        '
        '_ChkB_DownOnFail
        '
        Me._ChkB_DownOnFail.AutoSize = True
        Me._ChkB_DownOnFail.Location = New System.Drawing.Point(9, 232)
        Me._ChkB_DownOnFail.Name = "_ChkB_DownOnFail"
        Me._ChkB_DownOnFail.Size = New System.Drawing.Size(187, 16)
        Me._ChkB_DownOnFail.TabIndex = 17
        Me._ChkB_DownOnFail.Text = "スリープ(復帰)失敗時シャットダウン"
        Me._ChkB_DownOnFail.UseVisualStyleBackColor = True
        '
        '_ChkB_Enable_Day_Intv
        '
        Me._ChkB_Enable_Day_Intv.AutoSize = True
        Me._ChkB_Enable_Day_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_Enable_Day_Intv.Location = New System.Drawing.Point(76, 7)
        Me._ChkB_Enable_Day_Intv.Name = "_ChkB_Enable_Day_Intv"
        Me._ChkB_Enable_Day_Intv.Size = New System.Drawing.Size(72, 16)
        Me._ChkB_Enable_Day_Intv.TabIndex = 2
        Me._ChkB_Enable_Day_Intv.Text = "日付指定"
        Me._ChkB_Enable_Day_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_Enable_Day_Task
        '
        Me._ChkB_Enable_Day_Task.AutoSize = True
        Me._ChkB_Enable_Day_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_Enable_Day_Task.Location = New System.Drawing.Point(76, 7)
        Me._ChkB_Enable_Day_Task.Name = "_ChkB_Enable_Day_Task"
        Me._ChkB_Enable_Day_Task.Size = New System.Drawing.Size(72, 16)
        Me._ChkB_Enable_Day_Task.TabIndex = 2
        Me._ChkB_Enable_Day_Task.Text = "日付指定"
        Me._TT.SetToolTip(Me._ChkB_Enable_Day_Task, "指定した日付のみ")
        Me._ChkB_Enable_Day_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_Enable_DoW_Intv
        '
        Me._ChkB_Enable_DoW_Intv.AutoSize = True
        Me._ChkB_Enable_DoW_Intv.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Enable_DoW_Intv.Location = New System.Drawing.Point(5, 7)
        Me._ChkB_Enable_DoW_Intv.Name = "_ChkB_Enable_DoW_Intv"
        Me._ChkB_Enable_DoW_Intv.Size = New System.Drawing.Size(72, 16)
        Me._ChkB_Enable_DoW_Intv.TabIndex = 1
        Me._ChkB_Enable_DoW_Intv.Text = "曜日指定"
        Me._ChkB_Enable_DoW_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_Enable_DoW_Task
        '
        Me._ChkB_Enable_DoW_Task.AutoSize = True
        Me._ChkB_Enable_DoW_Task.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Enable_DoW_Task.Location = New System.Drawing.Point(5, 7)
        Me._ChkB_Enable_DoW_Task.Name = "_ChkB_Enable_DoW_Task"
        Me._ChkB_Enable_DoW_Task.Size = New System.Drawing.Size(72, 16)
        Me._ChkB_Enable_DoW_Task.TabIndex = 1
        Me._ChkB_Enable_DoW_Task.Text = "曜日指定"
        Me._TT.SetToolTip(Me._ChkB_Enable_DoW_Task, "指定した曜日のみ")
        Me._ChkB_Enable_DoW_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_Enable_Intv
        '
        Me._ChkB_Enable_Intv.AutoSize = True
        Me._ChkB_Enable_Intv.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_Enable_Intv.Checked = True
        Me._ChkB_Enable_Intv.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_Enable_Intv.ForeColor = System.Drawing.Color.Black
        Me._ChkB_Enable_Intv.Location = New System.Drawing.Point(10, 65)
        Me._ChkB_Enable_Intv.Name = "_ChkB_Enable_Intv"
        Me._ChkB_Enable_Intv.Size = New System.Drawing.Size(48, 16)
        Me._ChkB_Enable_Intv.TabIndex = 2
        Me._ChkB_Enable_Intv.Text = "有効"
        Me._TT.SetToolTip(Me._ChkB_Enable_Intv, "この設定を有効にするか")
        Me._ChkB_Enable_Intv.UseVisualStyleBackColor = False
        '
        '_ChkB_Enable_Task
        '
        Me._ChkB_Enable_Task.AutoSize = True
        Me._ChkB_Enable_Task.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_Enable_Task.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me._ChkB_Enable_Task.Checked = True
        Me._ChkB_Enable_Task.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_Enable_Task.ForeColor = System.Drawing.Color.Black
        Me._ChkB_Enable_Task.Location = New System.Drawing.Point(5, 65)
        Me._ChkB_Enable_Task.Name = "_ChkB_Enable_Task"
        Me._ChkB_Enable_Task.Size = New System.Drawing.Size(33, 30)
        Me._ChkB_Enable_Task.TabIndex = 2
        Me._ChkB_Enable_Task.Text = "有効"
        Me._TT.SetToolTip(Me._ChkB_Enable_Task, "この設定を有効にするか")
        Me._ChkB_Enable_Task.UseVisualStyleBackColor = False
        '
        '_ChkB_Follow
        '
        Me._ChkB_Follow.AutoSize = True
        Me._ChkB_Follow.Enabled = False
        Me._ChkB_Follow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._ChkB_Follow.Location = New System.Drawing.Point(8, 161)
        Me._ChkB_Follow.Name = "_ChkB_Follow"
        Me._ChkB_Follow.Size = New System.Drawing.Size(86, 16)
        Me._ChkB_Follow.TabIndex = 11
        Me._ChkB_Follow.Text = "カーソル追尾"
        Me._TT.SetToolTip(Me._ChkB_Follow, "マルチディスプレイ時カーソルを追尾するか")
        Me._ChkB_Follow.UseVisualStyleBackColor = True
        '
        '_ChkB_Gen
        '
        Me._ChkB_Gen.AutoSize = True
        Me._ChkB_Gen.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Gen.Location = New System.Drawing.Point(7, 16)
        Me._ChkB_Gen.Name = "_ChkB_Gen"
        Me._ChkB_Gen.Size = New System.Drawing.Size(44, 16)
        Me._ChkB_Gen.TabIndex = 12
        Me._ChkB_Gen.Text = "R00"
        Me._ChkB_Gen.UseVisualStyleBackColor = True
        '
        '_ChkB_GenJ
        '
        Me._ChkB_GenJ.AutoSize = True
        Me._ChkB_GenJ.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_GenJ.Location = New System.Drawing.Point(51, 17)
        Me._ChkB_GenJ.Name = "_ChkB_GenJ"
        Me._ChkB_GenJ.Size = New System.Drawing.Size(48, 16)
        Me._ChkB_GenJ.TabIndex = 13
        Me._ChkB_GenJ.Text = "令00"
        Me._ChkB_GenJ.UseVisualStyleBackColor = True
        '
        '_ChkB_GradHatch_A
        '
        Me._ChkB_GradHatch_A.AutoSize = True
        Me._ChkB_GradHatch_A.Enabled = False
        Me._ChkB_GradHatch_A.ForeColor = System.Drawing.Color.Maroon
        Me._ChkB_GradHatch_A.Location = New System.Drawing.Point(51, 32)
        Me._ChkB_GradHatch_A.Name = "_ChkB_GradHatch_A"
        Me._ChkB_GradHatch_A.Size = New System.Drawing.Size(86, 16)
        Me._ChkB_GradHatch_A.TabIndex = 4
        Me._ChkB_GradHatch_A.Text = "グラデーション"
        Me._TT.SetToolTip(Me._ChkB_GradHatch_A, "ハッチングのグラデーション")
        Me._ChkB_GradHatch_A.UseVisualStyleBackColor = True
        '
        '_ChkB_GradHatch_D
        '
        Me._ChkB_GradHatch_D.AutoSize = True
        Me._ChkB_GradHatch_D.Enabled = False
        Me._ChkB_GradHatch_D.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_GradHatch_D.Location = New System.Drawing.Point(51, 74)
        Me._ChkB_GradHatch_D.Name = "_ChkB_GradHatch_D"
        Me._ChkB_GradHatch_D.Size = New System.Drawing.Size(86, 16)
        Me._ChkB_GradHatch_D.TabIndex = 8
        Me._ChkB_GradHatch_D.Text = "グラデーション"
        Me._TT.SetToolTip(Me._ChkB_GradHatch_D, "ハッチングのグラデーション")
        Me._ChkB_GradHatch_D.UseVisualStyleBackColor = True
        '
        '_ChkB_GradMsg_Scd
        '
        Me._ChkB_GradMsg_Scd.AutoSize = True
        Me._ChkB_GradMsg_Scd.Enabled = False
        Me._ChkB_GradMsg_Scd.Location = New System.Drawing.Point(275, 8)
        Me._ChkB_GradMsg_Scd.Name = "_ChkB_GradMsg_Scd"
        Me._ChkB_GradMsg_Scd.Size = New System.Drawing.Size(86, 16)
        Me._ChkB_GradMsg_Scd.TabIndex = 6
        Me._ChkB_GradMsg_Scd.Text = "グラデーション"
        Me._TT.SetToolTip(Me._ChkB_GradMsg_Scd, "メッセージのグラデーション")
        Me._ChkB_GradMsg_Scd.UseVisualStyleBackColor = True
        '
        '_ChkB_GradMsg_Timer
        '
        Me._ChkB_GradMsg_Timer.AutoSize = True
        Me._ChkB_GradMsg_Timer.Enabled = False
        Me._ChkB_GradMsg_Timer.Location = New System.Drawing.Point(275, 8)
        Me._ChkB_GradMsg_Timer.Name = "_ChkB_GradMsg_Timer"
        Me._ChkB_GradMsg_Timer.Size = New System.Drawing.Size(86, 16)
        Me._ChkB_GradMsg_Timer.TabIndex = 6
        Me._ChkB_GradMsg_Timer.Text = "グラデーション"
        Me._TT.SetToolTip(Me._ChkB_GradMsg_Timer, "メッセージのグラデーション")
        Me._ChkB_GradMsg_Timer.UseVisualStyleBackColor = True
        '
        '_ChkB_H24D
        '
        Me._ChkB_H24D.AutoSize = True
        Me._ChkB_H24D.Checked = True
        Me._ChkB_H24D.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_H24D.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_H24D.Location = New System.Drawing.Point(14, 313)
        Me._ChkB_H24D.Name = "_ChkB_H24D"
        Me._ChkB_H24D.Size = New System.Drawing.Size(60, 16)
        Me._ChkB_H24D.TabIndex = 16
        Me._ChkB_H24D.Text = "24時間"
        Me._TT.SetToolTip(Me._ChkB_H24D, "12時間/24時間の切り替え")
        Me._ChkB_H24D.UseVisualStyleBackColor = True
        '
        '_ChkB_H24V
        '
        Me._ChkB_H24V.AutoSize = True
        Me._ChkB_H24V.Location = New System.Drawing.Point(82, 16)
        Me._ChkB_H24V.Name = "_ChkB_H24V"
        Me._ChkB_H24V.Size = New System.Drawing.Size(92, 16)
        Me._ChkB_H24V.TabIndex = 2
        Me._ChkB_H24V.Text = "24時間(時報)"
        Me._ChkB_H24V.UseVisualStyleBackColor = True
        '
        '_ChkB_Hatch
        '
        Me._ChkB_Hatch.AutoSize = True
        Me._ChkB_Hatch.Checked = True
        Me._ChkB_Hatch.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_Hatch.ForeColor = System.Drawing.Color.Black
        Me._ChkB_Hatch.Location = New System.Drawing.Point(142, 91)
        Me._ChkB_Hatch.Name = "_ChkB_Hatch"
        Me._ChkB_Hatch.Size = New System.Drawing.Size(68, 16)
        Me._ChkB_Hatch.TabIndex = 1
        Me._ChkB_Hatch.Text = "ハッチング"
        Me._ChkB_Hatch.UseVisualStyleBackColor = True
        '
        '_ChkB_Hatch_A
        '
        Me._ChkB_Hatch_A.AutoSize = True
        Me._ChkB_Hatch_A.ForeColor = System.Drawing.Color.Maroon
        Me._ChkB_Hatch_A.Location = New System.Drawing.Point(7, 12)
        Me._ChkB_Hatch_A.Name = "_ChkB_Hatch_A"
        Me._ChkB_Hatch_A.Size = New System.Drawing.Size(61, 16)
        Me._ChkB_Hatch_A.TabIndex = 1
        Me._ChkB_Hatch_A.Text = "アナログ"
        Me._TT.SetToolTip(Me._ChkB_Hatch_A, "アナログ部の背景ﾊｯﾁﾝｸﾞの有無")
        Me._ChkB_Hatch_A.UseVisualStyleBackColor = True
        '
        '_ChkB_Hatch_D
        '
        Me._ChkB_Hatch_D.AutoSize = True
        Me._ChkB_Hatch_D.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Hatch_D.Location = New System.Drawing.Point(7, 54)
        Me._ChkB_Hatch_D.Name = "_ChkB_Hatch_D"
        Me._ChkB_Hatch_D.Size = New System.Drawing.Size(62, 16)
        Me._ChkB_Hatch_D.TabIndex = 5
        Me._ChkB_Hatch_D.Text = "デジタル"
        Me._TT.SetToolTip(Me._ChkB_Hatch_D, "デジタル部の背景のハッチングの有無")
        Me._ChkB_Hatch_D.UseVisualStyleBackColor = True
        '
        '_ChkB_Hiber
        '
        Me._ChkB_Hiber.AutoSize = True
        Me._ChkB_Hiber.Location = New System.Drawing.Point(218, 161)
        Me._ChkB_Hiber.Name = "_ChkB_Hiber"
        Me._ChkB_Hiber.Size = New System.Drawing.Size(93, 16)
        Me._ChkB_Hiber.TabIndex = 19
        Me._ChkB_Hiber.Text = "スリープは休止"
        Me._TT.SetToolTip(Me._ChkB_Hiber, "アクションのスリープは休止状態")
        Me._ChkB_Hiber.UseVisualStyleBackColor = True
        '
        '_ChkB_Holiday_Intv
        '
        Me._ChkB_Holiday_Intv.AutoSize = True
        Me._ChkB_Holiday_Intv.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._ChkB_Holiday_Intv.ForeColor = System.Drawing.Color.Maroon
        Me._ChkB_Holiday_Intv.Location = New System.Drawing.Point(6, 29)
        Me._ChkB_Holiday_Intv.Name = "_ChkB_Holiday_Intv"
        Me._ChkB_Holiday_Intv.Size = New System.Drawing.Size(50, 16)
        Me._ChkB_Holiday_Intv.TabIndex = 3
        Me._ChkB_Holiday_Intv.Text = "休日"
        Me._ChkB_Holiday_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_Holiday_Task
        '
        Me._ChkB_Holiday_Task.AutoSize = True
        Me._ChkB_Holiday_Task.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._ChkB_Holiday_Task.ForeColor = System.Drawing.Color.Maroon
        Me._ChkB_Holiday_Task.Location = New System.Drawing.Point(6, 29)
        Me._ChkB_Holiday_Task.Name = "_ChkB_Holiday_Task"
        Me._ChkB_Holiday_Task.Size = New System.Drawing.Size(50, 16)
        Me._ChkB_Holiday_Task.TabIndex = 3
        Me._ChkB_Holiday_Task.Text = "休日"
        Me._TT.SetToolTip(Me._ChkB_Holiday_Task, "休日のみ")
        Me._ChkB_Holiday_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_Ita_Date
        '
        Me._ChkB_Ita_Date.AutoSize = True
        Me._ChkB_Ita_Date.Location = New System.Drawing.Point(60, 13)
        Me._ChkB_Ita_Date.Name = "_ChkB_Ita_Date"
        Me._ChkB_Ita_Date.Size = New System.Drawing.Size(48, 16)
        Me._ChkB_Ita_Date.TabIndex = 2
        Me._ChkB_Ita_Date.Text = "斜体"
        Me._ChkB_Ita_Date.UseVisualStyleBackColor = True
        '
        '_ChkB_Ita_Msg_Scd
        '
        Me._ChkB_Ita_Msg_Scd.AutoSize = True
        Me._ChkB_Ita_Msg_Scd.Location = New System.Drawing.Point(60, 13)
        Me._ChkB_Ita_Msg_Scd.Name = "_ChkB_Ita_Msg_Scd"
        Me._ChkB_Ita_Msg_Scd.Size = New System.Drawing.Size(48, 16)
        Me._ChkB_Ita_Msg_Scd.TabIndex = 2
        Me._ChkB_Ita_Msg_Scd.Text = "斜体"
        Me._ChkB_Ita_Msg_Scd.UseVisualStyleBackColor = True
        '
        '_ChkB_Ita_Msg_Timer
        '
        Me._ChkB_Ita_Msg_Timer.AutoSize = True
        Me._ChkB_Ita_Msg_Timer.Location = New System.Drawing.Point(60, 13)
        Me._ChkB_Ita_Msg_Timer.Name = "_ChkB_Ita_Msg_Timer"
        Me._ChkB_Ita_Msg_Timer.Size = New System.Drawing.Size(48, 16)
        Me._ChkB_Ita_Msg_Timer.TabIndex = 2
        Me._ChkB_Ita_Msg_Timer.Text = "斜体"
        Me._ChkB_Ita_Msg_Timer.UseVisualStyleBackColor = True
        '
        '_ChkB_Ita_Time
        '
        Me._ChkB_Ita_Time.AutoSize = True
        Me._ChkB_Ita_Time.Location = New System.Drawing.Point(60, 13)
        Me._ChkB_Ita_Time.Name = "_ChkB_Ita_Time"
        Me._ChkB_Ita_Time.Size = New System.Drawing.Size(48, 16)
        Me._ChkB_Ita_Time.TabIndex = 2
        Me._ChkB_Ita_Time.Text = "斜体"
        Me._ChkB_Ita_Time.UseVisualStyleBackColor = True
        '
        '_ChkB_Ita_Weather
        '
        Me._ChkB_Ita_Weather.AutoSize = True
        Me._ChkB_Ita_Weather.Location = New System.Drawing.Point(60, 13)
        Me._ChkB_Ita_Weather.Name = "_ChkB_Ita_Weather"
        Me._ChkB_Ita_Weather.Size = New System.Drawing.Size(48, 16)
        Me._ChkB_Ita_Weather.TabIndex = 2
        Me._ChkB_Ita_Weather.Text = "斜体"
        Me._ChkB_Ita_Weather.UseVisualStyleBackColor = True
        '
        '_ChkB_LastDay_Intv
        '
        Me._ChkB_LastDay_Intv.AutoSize = True
        Me._ChkB_LastDay_Intv.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._ChkB_LastDay_Intv.ForeColor = System.Drawing.Color.Maroon
        Me._ChkB_LastDay_Intv.Location = New System.Drawing.Point(116, 29)
        Me._ChkB_LastDay_Intv.Name = "_ChkB_LastDay_Intv"
        Me._ChkB_LastDay_Intv.Size = New System.Drawing.Size(50, 16)
        Me._ChkB_LastDay_Intv.TabIndex = 5
        Me._ChkB_LastDay_Intv.Text = "月末"
        Me._ChkB_LastDay_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_LastDay_Task
        '
        Me._ChkB_LastDay_Task.AutoSize = True
        Me._ChkB_LastDay_Task.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._ChkB_LastDay_Task.ForeColor = System.Drawing.Color.Maroon
        Me._ChkB_LastDay_Task.Location = New System.Drawing.Point(116, 29)
        Me._ChkB_LastDay_Task.Name = "_ChkB_LastDay_Task"
        Me._ChkB_LastDay_Task.Size = New System.Drawing.Size(50, 16)
        Me._ChkB_LastDay_Task.TabIndex = 5
        Me._ChkB_LastDay_Task.Text = "月末"
        Me._TT.SetToolTip(Me._ChkB_LastDay_Task, "月末日のみ")
        Me._ChkB_LastDay_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_Limit
        '
        Me._ChkB_Limit.AutoSize = True
        Me._ChkB_Limit.Checked = True
        Me._ChkB_Limit.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_Limit.Location = New System.Drawing.Point(95, 14)
        Me._ChkB_Limit.Name = "_ChkB_Limit"
        Me._ChkB_Limit.Size = New System.Drawing.Size(96, 16)
        Me._ChkB_Limit.TabIndex = 2
        Me._ChkB_Limit.Text = "最大再生時間"
        '
        '_ChkB_Message_Voice
        '
        Me._ChkB_Message_Voice.AutoSize = True
        Me._ChkB_Message_Voice.Checked = True
        Me._ChkB_Message_Voice.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_Message_Voice.Location = New System.Drawing.Point(10, 41)
        Me._ChkB_Message_Voice.Name = "_ChkB_Message_Voice"
        Me._ChkB_Message_Voice.Size = New System.Drawing.Size(93, 16)
        Me._ChkB_Message_Voice.TabIndex = 4
        Me._ChkB_Message_Voice.Text = "メッセージ有効"
        Me._TT.SetToolTip(Me._ChkB_Message_Voice, "メッセージを読み上げるか")
        Me._ChkB_Message_Voice.UseVisualStyleBackColor = True
        '
        '_ChkB_Mute
        '
        Me._ChkB_Mute.AutoSize = True
        Me._ChkB_Mute.Location = New System.Drawing.Point(12, 111)
        Me._ChkB_Mute.Name = "_ChkB_Mute"
        Me._ChkB_Mute.Size = New System.Drawing.Size(57, 16)
        Me._ChkB_Mute.TabIndex = 7
        Me._ChkB_Mute.Text = "ミュート"
        Me._TT.SetToolTip(Me._ChkB_Mute, "その時間帯に時報をミュートする")
        Me._ChkB_Mute.UseVisualStyleBackColor = True
        '
        '_ChkB_Notice
        '
        Me._ChkB_Notice.AutoSize = True
        Me._ChkB_Notice.Location = New System.Drawing.Point(6, 16)
        Me._ChkB_Notice.Name = "_ChkB_Notice"
        Me._ChkB_Notice.Size = New System.Drawing.Size(72, 16)
        Me._ChkB_Notice.TabIndex = 1
        Me._ChkB_Notice.Text = "時報予告"
        Me._TT.SetToolTip(Me._ChkB_Notice, "3秒前から予告する")
        Me._ChkB_Notice.UseVisualStyleBackColor = True
        '
        '_ChkB_Notice_At0
        '
        Me._ChkB_Notice_At0.AutoSize = True
        Me._ChkB_Notice_At0.Location = New System.Drawing.Point(79, 16)
        Me._ChkB_Notice_At0.Name = "_ChkB_Notice_At0"
        Me._ChkB_Notice_At0.Size = New System.Drawing.Size(97, 16)
        Me._ChkB_Notice_At0.TabIndex = 2
        Me._ChkB_Notice_At0.Text = "予告は0分のみ"
        Me._TT.SetToolTip(Me._ChkB_Notice_At0, "｢〇〇時ちょうど｣のみ")
        Me._ChkB_Notice_At0.UseVisualStyleBackColor = True
        '
        '_ChkB_NumOnly
        '
        Me._ChkB_NumOnly.AutoSize = True
        Me._ChkB_NumOnly.Enabled = False
        Me._ChkB_NumOnly.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_NumOnly.Location = New System.Drawing.Point(78, 313)
        Me._ChkB_NumOnly.Name = "_ChkB_NumOnly"
        Me._ChkB_NumOnly.Size = New System.Drawing.Size(69, 16)
        Me._ChkB_NumOnly.TabIndex = 17
        Me._ChkB_NumOnly.Text = "数字のみ"
        Me._ChkB_NumOnly.UseVisualStyleBackColor = True
        '
        '_ChkB_OvrCnt
        '
        Me._ChkB_OvrCnt.AutoSize = True
        Me._ChkB_OvrCnt.ForeColor = System.Drawing.Color.Black
        Me._ChkB_OvrCnt.Location = New System.Drawing.Point(405, 14)
        Me._ChkB_OvrCnt.Name = "_ChkB_OvrCnt"
        Me._ChkB_OvrCnt.Size = New System.Drawing.Size(82, 16)
        Me._ChkB_OvrCnt.TabIndex = 52
        Me._ChkB_OvrCnt.Text = "スポット除外"
        Me._TT.SetToolTip(Me._ChkB_OvrCnt, "センターのみ透過スポット除外")
        Me._ChkB_OvrCnt.UseVisualStyleBackColor = True
        '
        '_ChkB_Rand_Play
        '
        Me._ChkB_Rand_Play.AutoSize = True
        Me._ChkB_Rand_Play.Location = New System.Drawing.Point(6, 14)
        Me._ChkB_Rand_Play.Name = "_ChkB_Rand_Play"
        Me._ChkB_Rand_Play.Size = New System.Drawing.Size(84, 16)
        Me._ChkB_Rand_Play.TabIndex = 1
        Me._ChkB_Rand_Play.Text = "ランダム再生"
        '
        '_ChkB_REdge
        '
        Me._ChkB_REdge.AutoSize = True
        Me._ChkB_REdge.Enabled = False
        Me._ChkB_REdge.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_REdge.Location = New System.Drawing.Point(51, 91)
        Me._ChkB_REdge.Name = "_ChkB_REdge"
        Me._ChkB_REdge.Size = New System.Drawing.Size(87, 16)
        Me._ChkB_REdge.TabIndex = 9
        Me._ChkB_REdge.Text = "右端を揃える"
        Me._TT.SetToolTip(Me._ChkB_REdge, "デジタル部のハッチングの右端が凸凹しないようにする")
        Me._ChkB_REdge.UseVisualStyleBackColor = True
        '
        '_ChkB_Reload
        '
        Me._ChkB_Reload.AutoSize = True
        Me._ChkB_Reload.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._ChkB_Reload.Location = New System.Drawing.Point(5, 33)
        Me._ChkB_Reload.Name = "_ChkB_Reload"
        Me._ChkB_Reload.Size = New System.Drawing.Size(60, 16)
        Me._ChkB_Reload.TabIndex = 2
        Me._ChkB_Reload.Text = "再読込"
        Me._TT.SetToolTip(Me._ChkB_Reload, "レジューム時予定再読み込み")
        Me._ChkB_Reload.UseVisualStyleBackColor = True
        '
        '_ChkB_RqJPHdr
        '
        Me._ChkB_RqJPHdr.AutoSize = True
        Me._ChkB_RqJPHdr.Checked = True
        Me._ChkB_RqJPHdr.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_RqJPHdr.Location = New System.Drawing.Point(72, 14)
        Me._ChkB_RqJPHdr.Name = "_ChkB_RqJPHdr"
        Me._ChkB_RqJPHdr.Size = New System.Drawing.Size(72, 16)
        Me._ChkB_RqJPHdr.TabIndex = 2
        Me._ChkB_RqJPHdr.Text = "曜日漢字"
        Me._TT.SetToolTip(Me._ChkB_RqJPHdr, "曜日が漢字か英語か")
        Me._ChkB_RqJPHdr.UseVisualStyleBackColor = True
        '
        '_ChkB_RqOffset
        '
        Me._ChkB_RqOffset.AutoSize = True
        Me._ChkB_RqOffset.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._ChkB_RqOffset.Location = New System.Drawing.Point(8, 185)
        Me._ChkB_RqOffset.Name = "_ChkB_RqOffset"
        Me._ChkB_RqOffset.Size = New System.Drawing.Size(90, 16)
        Me._ChkB_RqOffset.TabIndex = 13
        Me._ChkB_RqOffset.Text = "時間オフセット"
        Me._TT.SetToolTip(Me._ChkB_RqOffset, "表示時間オフセット")
        Me._ChkB_RqOffset.UseVisualStyleBackColor = True
        '
        '_ChkB_Scd
        '
        Me._ChkB_Scd.AutoSize = True
        Me._ChkB_Scd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._ChkB_Scd.Location = New System.Drawing.Point(5, 15)
        Me._ChkB_Scd.Name = "_ChkB_Scd"
        Me._ChkB_Scd.Size = New System.Drawing.Size(76, 16)
        Me._ChkB_Scd.TabIndex = 1
        Me._ChkB_Scd.Text = "予定データ"
        Me._TT.SetToolTip(Me._ChkB_Scd, "予定データを使用するか")
        Me._ChkB_Scd.UseVisualStyleBackColor = True
        '
        '_ChkB_ScdOver
        '
        Me._ChkB_ScdOver.AutoSize = True
        Me._ChkB_ScdOver.Checked = True
        Me._ChkB_ScdOver.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_ScdOver.Enabled = False
        Me._ChkB_ScdOver.Location = New System.Drawing.Point(9, 87)
        Me._ChkB_ScdOver.Name = "_ChkB_ScdOver"
        Me._ChkB_ScdOver.Size = New System.Drawing.Size(123, 16)
        Me._ChkB_ScdOver.TabIndex = 6
        Me._ChkB_ScdOver.Text = "予定を天気に上書き"
        Me._ChkB_ScdOver.UseVisualStyleBackColor = True
        '
        '_ChkB_Second
        '
        Me._ChkB_Second.AutoSize = True
        Me._ChkB_Second.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Second.Location = New System.Drawing.Point(14, 361)
        Me._ChkB_Second.Name = "_ChkB_Second"
        Me._ChkB_Second.Size = New System.Drawing.Size(60, 16)
        Me._ChkB_Second.TabIndex = 20
        Me._ChkB_Second.Text = "秒表示"
        Me._ChkB_Second.UseVisualStyleBackColor = True
        '
        '_ChkB_Spot
        '
        Me._ChkB_Spot.AutoSize = True
        Me._ChkB_Spot.ForeColor = System.Drawing.Color.Black
        Me._ChkB_Spot.Location = New System.Drawing.Point(8, 14)
        Me._ChkB_Spot.Name = "_ChkB_Spot"
        Me._ChkB_Spot.Size = New System.Drawing.Size(82, 16)
        Me._ChkB_Spot.TabIndex = 1
        Me._ChkB_Spot.Text = "透過スポット"
        Me._TT.SetToolTip(Me._ChkB_Spot, "透過スポット機能")
        Me._ChkB_Spot.UseVisualStyleBackColor = True
        '
        '_ChkB_Start_Voice
        '
        Me._ChkB_Start_Voice.AutoSize = True
        Me._ChkB_Start_Voice.ForeColor = System.Drawing.Color.Maroon
        Me._ChkB_Start_Voice.Location = New System.Drawing.Point(8, 107)
        Me._ChkB_Start_Voice.Name = "_ChkB_Start_Voice"
        Me._ChkB_Start_Voice.Size = New System.Drawing.Size(87, 16)
        Me._ChkB_Start_Voice.TabIndex = 5
        Me._ChkB_Start_Voice.Text = "スタートボイス"
        Me._TT.SetToolTip(Me._ChkB_Start_Voice, "起動確認音声")
        Me._ChkB_Start_Voice.UseVisualStyleBackColor = True
        '
        '_ChkB_SunD_Start
        '
        Me._ChkB_SunD_Start.AutoSize = True
        Me._ChkB_SunD_Start.Checked = True
        Me._ChkB_SunD_Start.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_SunD_Start.Location = New System.Drawing.Point(7, 14)
        Me._ChkB_SunD_Start.Name = "_ChkB_SunD_Start"
        Me._ChkB_SunD_Start.Size = New System.Drawing.Size(60, 16)
        Me._ChkB_SunD_Start.TabIndex = 1
        Me._ChkB_SunD_Start.Text = "日曜始"
        Me._TT.SetToolTip(Me._ChkB_SunD_Start, "日曜始まりか月曜始まりか")
        Me._ChkB_SunD_Start.UseVisualStyleBackColor = True
        '
        '_ChkB_TimeOnly
        '
        Me._ChkB_TimeOnly.AutoSize = True
        Me._ChkB_TimeOnly.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_TimeOnly.Location = New System.Drawing.Point(96, 297)
        Me._ChkB_TimeOnly.Name = "_ChkB_TimeOnly"
        Me._ChkB_TimeOnly.Size = New System.Drawing.Size(119, 16)
        Me._ChkB_TimeOnly.TabIndex = 15
        Me._ChkB_TimeOnly.Text = "日付無し､時間のみ"
        Me._ChkB_TimeOnly.UseVisualStyleBackColor = True
        '
        '_ChkB_Tray
        '
        Me._ChkB_Tray.AutoSize = True
        Me._ChkB_Tray.Location = New System.Drawing.Point(9, 256)
        Me._ChkB_Tray.Name = "_ChkB_Tray"
        Me._ChkB_Tray.Size = New System.Drawing.Size(85, 16)
        Me._ChkB_Tray.TabIndex = 18
        Me._ChkB_Tray.Text = "トレイスタート"
        Me._TT.SetToolTip(Me._ChkB_Tray, "トレイに起動")
        Me._ChkB_Tray.UseVisualStyleBackColor = True
        '
        '_ChkB_Voice
        '
        Me._ChkB_Voice.AutoSize = True
        Me._ChkB_Voice.Location = New System.Drawing.Point(10, 16)
        Me._ChkB_Voice.Name = "_ChkB_Voice"
        Me._ChkB_Voice.Size = New System.Drawing.Size(72, 16)
        Me._ChkB_Voice.TabIndex = 1
        Me._ChkB_Voice.Text = "時報有効"
        Me._TT.SetToolTip(Me._ChkB_Voice, "時刻を読み上げるか")
        Me._ChkB_Voice.UseVisualStyleBackColor = True
        '
        '_ChkB_W1
        '
        Me._ChkB_W1.AutoSize = True
        Me._ChkB_W1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_W1.Location = New System.Drawing.Point(5, 115)
        Me._ChkB_W1.Name = "_ChkB_W1"
        Me._ChkB_W1.Size = New System.Drawing.Size(42, 16)
        Me._ChkB_W1.TabIndex = 10
        Me._ChkB_W1.Text = "第1"
        Me._TT.SetToolTip(Me._ChkB_W1, "第1○曜日のみ")
        Me._ChkB_W1.UseVisualStyleBackColor = True
        '
        '_ChkB_W2
        '
        Me._ChkB_W2.AutoSize = True
        Me._ChkB_W2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_W2.Location = New System.Drawing.Point(5, 132)
        Me._ChkB_W2.Name = "_ChkB_W2"
        Me._ChkB_W2.Size = New System.Drawing.Size(42, 16)
        Me._ChkB_W2.TabIndex = 11
        Me._ChkB_W2.Text = "第2"
        Me._TT.SetToolTip(Me._ChkB_W2, "第2○曜日のみ")
        Me._ChkB_W2.UseVisualStyleBackColor = True
        '
        '_ChkB_W3
        '
        Me._ChkB_W3.AutoSize = True
        Me._ChkB_W3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_W3.Location = New System.Drawing.Point(5, 148)
        Me._ChkB_W3.Name = "_ChkB_W3"
        Me._ChkB_W3.Size = New System.Drawing.Size(42, 16)
        Me._ChkB_W3.TabIndex = 12
        Me._ChkB_W3.Text = "第3"
        Me._TT.SetToolTip(Me._ChkB_W3, "第3○曜日のみ")
        Me._ChkB_W3.UseVisualStyleBackColor = True
        '
        '_ChkB_W4
        '
        Me._ChkB_W4.AutoSize = True
        Me._ChkB_W4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_W4.Location = New System.Drawing.Point(46, 115)
        Me._ChkB_W4.Name = "_ChkB_W4"
        Me._ChkB_W4.Size = New System.Drawing.Size(42, 16)
        Me._ChkB_W4.TabIndex = 13
        Me._ChkB_W4.Text = "第4"
        Me._TT.SetToolTip(Me._ChkB_W4, "第4○曜日のみ")
        Me._ChkB_W4.UseVisualStyleBackColor = True
        '
        '_ChkB_W5
        '
        Me._ChkB_W5.AutoSize = True
        Me._ChkB_W5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_W5.Location = New System.Drawing.Point(46, 132)
        Me._ChkB_W5.Name = "_ChkB_W5"
        Me._ChkB_W5.Size = New System.Drawing.Size(42, 16)
        Me._ChkB_W5.TabIndex = 14
        Me._ChkB_W5.Text = "第5"
        Me._TT.SetToolTip(Me._ChkB_W5, "第5○曜日のみ")
        Me._ChkB_W5.UseVisualStyleBackColor = True
        '
        '_ChkB_Weather
        '
        Me._ChkB_Weather.AutoSize = True
        Me._ChkB_Weather.Location = New System.Drawing.Point(9, 12)
        Me._ChkB_Weather.Name = "_ChkB_Weather"
        Me._ChkB_Weather.Size = New System.Drawing.Size(74, 16)
        Me._ChkB_Weather.TabIndex = 0
        Me._ChkB_Weather.Text = "表示 URL"
        Me._TT.SetToolTip(Me._ChkB_Weather, "天気を表示するか")
        Me._ChkB_Weather.UseVisualStyleBackColor = True
        '
        '_ChkB_Weather_Next
        '
        Me._ChkB_Weather_Next.AutoSize = True
        Me._ChkB_Weather_Next.Checked = True
        Me._ChkB_Weather_Next.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_Weather_Next.Enabled = False
        Me._ChkB_Weather_Next.Location = New System.Drawing.Point(9, 66)
        Me._ChkB_Weather_Next.Name = "_ChkB_Weather_Next"
        Me._ChkB_Weather_Next.Size = New System.Drawing.Size(198, 16)
        Me._ChkB_Weather_Next.TabIndex = 5
        Me._ChkB_Weather_Next.Text = "天気は現在の時刻帯の次から始まる"
        Me._TT.SetToolTip(Me._ChkB_Weather_Next, "現在の時間帯から始まるか次からか")
        Me._ChkB_Weather_Next.UseVisualStyleBackColor = True
        '
        '_ChkB_Weekday_Intv
        '
        Me._ChkB_Weekday_Intv.AutoSize = True
        Me._ChkB_Weekday_Intv.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._ChkB_Weekday_Intv.ForeColor = System.Drawing.Color.Maroon
        Me._ChkB_Weekday_Intv.Location = New System.Drawing.Point(61, 29)
        Me._ChkB_Weekday_Intv.Name = "_ChkB_Weekday_Intv"
        Me._ChkB_Weekday_Intv.Size = New System.Drawing.Size(50, 16)
        Me._ChkB_Weekday_Intv.TabIndex = 4
        Me._ChkB_Weekday_Intv.Text = "平日"
        Me._ChkB_Weekday_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_Weekday_Task
        '
        Me._ChkB_Weekday_Task.AutoSize = True
        Me._ChkB_Weekday_Task.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._ChkB_Weekday_Task.ForeColor = System.Drawing.Color.Maroon
        Me._ChkB_Weekday_Task.Location = New System.Drawing.Point(61, 29)
        Me._ChkB_Weekday_Task.Name = "_ChkB_Weekday_Task"
        Me._ChkB_Weekday_Task.Size = New System.Drawing.Size(50, 16)
        Me._ChkB_Weekday_Task.TabIndex = 4
        Me._ChkB_Weekday_Task.Text = "平日"
        Me._TT.SetToolTip(Me._ChkB_Weekday_Task, "平日のみ")
        Me._ChkB_Weekday_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_Y2
        '
        Me._ChkB_Y2.AutoSize = True
        Me._ChkB_Y2.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Y2.Location = New System.Drawing.Point(48, 15)
        Me._ChkB_Y2.Name = "_ChkB_Y2"
        Me._ChkB_Y2.Size = New System.Drawing.Size(42, 16)
        Me._ChkB_Y2.TabIndex = 14
        Me._ChkB_Y2.Text = "2桁"
        Me._ChkB_Y2.UseVisualStyleBackColor = True
        '
        '_ChkB_Y4
        '
        Me._ChkB_Y4.AutoSize = True
        Me._ChkB_Y4.Checked = True
        Me._ChkB_Y4.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_Y4.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Y4.Location = New System.Drawing.Point(6, 15)
        Me._ChkB_Y4.Name = "_ChkB_Y4"
        Me._ChkB_Y4.Size = New System.Drawing.Size(42, 16)
        Me._ChkB_Y4.TabIndex = 13
        Me._ChkB_Y4.Text = "4桁"
        Me._ChkB_Y4.UseVisualStyleBackColor = True
        '
        '_ChkB_Y_1_Intv
        '
        Me._ChkB_Y_1_Intv.AutoSize = True
        Me._ChkB_Y_1_Intv.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Y_1_Intv.Location = New System.Drawing.Point(179, 35)
        Me._ChkB_Y_1_Intv.Name = "_ChkB_Y_1_Intv"
        Me._ChkB_Y_1_Intv.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_Y_1_Intv.TabIndex = 40
        Me._ChkB_Y_1_Intv.TabStop = False
        Me._ChkB_Y_1_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_Y_1_Task
        '
        Me._ChkB_Y_1_Task.AutoSize = True
        Me._ChkB_Y_1_Task.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Y_1_Task.Location = New System.Drawing.Point(26, 5)
        Me._ChkB_Y_1_Task.Name = "_ChkB_Y_1_Task"
        Me._ChkB_Y_1_Task.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_Y_1_Task.TabIndex = 1
        Me._ChkB_Y_1_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_Y_2_Intv
        '
        Me._ChkB_Y_2_Intv.AutoSize = True
        Me._ChkB_Y_2_Intv.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Y_2_Intv.Location = New System.Drawing.Point(179, 50)
        Me._ChkB_Y_2_Intv.Name = "_ChkB_Y_2_Intv"
        Me._ChkB_Y_2_Intv.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_Y_2_Intv.TabIndex = 41
        Me._ChkB_Y_2_Intv.TabStop = False
        Me._ChkB_Y_2_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_Y_2_Task
        '
        Me._ChkB_Y_2_Task.AutoSize = True
        Me._ChkB_Y_2_Task.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Y_2_Task.Location = New System.Drawing.Point(26, 20)
        Me._ChkB_Y_2_Task.Name = "_ChkB_Y_2_Task"
        Me._ChkB_Y_2_Task.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_Y_2_Task.TabIndex = 2
        Me._ChkB_Y_2_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_Y_3_Intv
        '
        Me._ChkB_Y_3_Intv.AutoSize = True
        Me._ChkB_Y_3_Intv.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Y_3_Intv.Location = New System.Drawing.Point(179, 65)
        Me._ChkB_Y_3_Intv.Name = "_ChkB_Y_3_Intv"
        Me._ChkB_Y_3_Intv.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_Y_3_Intv.TabIndex = 42
        Me._ChkB_Y_3_Intv.TabStop = False
        Me._ChkB_Y_3_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_Y_3_Task
        '
        Me._ChkB_Y_3_Task.AutoSize = True
        Me._ChkB_Y_3_Task.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Y_3_Task.Location = New System.Drawing.Point(26, 35)
        Me._ChkB_Y_3_Task.Name = "_ChkB_Y_3_Task"
        Me._ChkB_Y_3_Task.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_Y_3_Task.TabIndex = 3
        Me._ChkB_Y_3_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_Y_4_Intv
        '
        Me._ChkB_Y_4_Intv.AutoSize = True
        Me._ChkB_Y_4_Intv.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Y_4_Intv.Location = New System.Drawing.Point(179, 80)
        Me._ChkB_Y_4_Intv.Name = "_ChkB_Y_4_Intv"
        Me._ChkB_Y_4_Intv.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_Y_4_Intv.TabIndex = 43
        Me._ChkB_Y_4_Intv.TabStop = False
        Me._ChkB_Y_4_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_Y_4_Task
        '
        Me._ChkB_Y_4_Task.AutoSize = True
        Me._ChkB_Y_4_Task.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Y_4_Task.Location = New System.Drawing.Point(26, 50)
        Me._ChkB_Y_4_Task.Name = "_ChkB_Y_4_Task"
        Me._ChkB_Y_4_Task.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_Y_4_Task.TabIndex = 4
        Me._ChkB_Y_4_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_Y_5_Intv
        '
        Me._ChkB_Y_5_Intv.AutoSize = True
        Me._ChkB_Y_5_Intv.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Y_5_Intv.Location = New System.Drawing.Point(179, 95)
        Me._ChkB_Y_5_Intv.Name = "_ChkB_Y_5_Intv"
        Me._ChkB_Y_5_Intv.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_Y_5_Intv.TabIndex = 44
        Me._ChkB_Y_5_Intv.TabStop = False
        Me._ChkB_Y_5_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_Y_5_Task
        '
        Me._ChkB_Y_5_Task.AutoSize = True
        Me._ChkB_Y_5_Task.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Y_5_Task.Location = New System.Drawing.Point(26, 65)
        Me._ChkB_Y_5_Task.Name = "_ChkB_Y_5_Task"
        Me._ChkB_Y_5_Task.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_Y_5_Task.TabIndex = 5
        Me._ChkB_Y_5_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_Y_6_Intv
        '
        Me._ChkB_Y_6_Intv.AutoSize = True
        Me._ChkB_Y_6_Intv.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Y_6_Intv.Location = New System.Drawing.Point(179, 110)
        Me._ChkB_Y_6_Intv.Name = "_ChkB_Y_6_Intv"
        Me._ChkB_Y_6_Intv.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_Y_6_Intv.TabIndex = 45
        Me._ChkB_Y_6_Intv.TabStop = False
        Me._ChkB_Y_6_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_Y_6_Task
        '
        Me._ChkB_Y_6_Task.AutoSize = True
        Me._ChkB_Y_6_Task.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Y_6_Task.Location = New System.Drawing.Point(26, 80)
        Me._ChkB_Y_6_Task.Name = "_ChkB_Y_6_Task"
        Me._ChkB_Y_6_Task.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_Y_6_Task.TabIndex = 6
        Me._ChkB_Y_6_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_Y_7_Intv
        '
        Me._ChkB_Y_7_Intv.AutoSize = True
        Me._ChkB_Y_7_Intv.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_Y_7_Intv.Location = New System.Drawing.Point(179, 125)
        Me._ChkB_Y_7_Intv.Name = "_ChkB_Y_7_Intv"
        Me._ChkB_Y_7_Intv.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_Y_7_Intv.TabIndex = 46
        Me._ChkB_Y_7_Intv.TabStop = False
        Me._ChkB_Y_7_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_Y_7_Task
        '
        Me._ChkB_Y_7_Task.AutoSize = True
        Me._ChkB_Y_7_Task.ForeColor = System.Drawing.Color.Blue
    End Sub

#End Region

End Class
