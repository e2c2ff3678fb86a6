Partial Public Class FormOpt
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        '_B_Test_Alarm1
        '
        Me._B_Test_Alarm1.UseVisualStyleBackColor = False
        '
        '_B_Test_Alarm2
        '
        Me._B_Test_Alarm2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Test_Alarm2.AutoSize = True
        Me._B_Test_Alarm2.BackColor = System.Drawing.SystemColors.Control
        Me._B_Test_Alarm2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Test_Alarm2.ForeColor = System.Drawing.Color.Blue
        Me._B_Test_Alarm2.Location = New System.Drawing.Point(298, 36)
        Me._B_Test_Alarm2.Name = "_B_Test_Alarm2"
        Me._B_Test_Alarm2.Size = New System.Drawing.Size(63, 22)
        Me._B_Test_Alarm2.TabIndex = 4
        Me._B_Test_Alarm2.TabStop = False
        Me._B_Test_Alarm2.Text = "テスト 00"
        Me._TT.SetToolTip(Me._B_Test_Alarm2, "アラーム音テスト")
        Me._B_Test_Alarm2.UseVisualStyleBackColor = False
        '
        '_B_Test_Msg_Scd
        '
        Me._B_Test_Msg_Scd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Test_Msg_Scd.BackColor = System.Drawing.SystemColors.Control
        Me._B_Test_Msg_Scd.Location = New System.Drawing.Point(403, 66)
        Me._B_Test_Msg_Scd.Name = "_B_Test_Msg_Scd"
        Me._B_Test_Msg_Scd.Size = New System.Drawing.Size(71, 25)
        Me._B_Test_Msg_Scd.TabIndex = 20
        Me._B_Test_Msg_Scd.Text = "テスト"
        Me._B_Test_Msg_Scd.UseVisualStyleBackColor = False
        '
        '_B_Test_Msg_Timer
        '
        Me._B_Test_Msg_Timer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Test_Msg_Timer.BackColor = System.Drawing.SystemColors.Control
        Me._B_Test_Msg_Timer.Location = New System.Drawing.Point(403, 66)
        Me._B_Test_Msg_Timer.Name = "_B_Test_Msg_Timer"
        Me._B_Test_Msg_Timer.Size = New System.Drawing.Size(71, 25)
        Me._B_Test_Msg_Timer.TabIndex = 20
        Me._B_Test_Msg_Timer.Text = "テスト"
        Me._B_Test_Msg_Timer.UseVisualStyleBackColor = False
        '
        '_B_Test_Notice
        '
        Me._B_Test_Notice.AutoSize = True
        Me._B_Test_Notice.BackColor = System.Drawing.SystemColors.Control
        Me._B_Test_Notice.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Test_Notice.ForeColor = System.Drawing.Color.Blue
        Me._B_Test_Notice.Location = New System.Drawing.Point(426, 11)
        Me._B_Test_Notice.Name = "_B_Test_Notice"
        Me._B_Test_Notice.Size = New System.Drawing.Size(63, 26)
        Me._B_Test_Notice.TabIndex = 4
        Me._B_Test_Notice.TabStop = False
        Me._B_Test_Notice.Text = "テスト 00"
        Me._TT.SetToolTip(Me._B_Test_Notice, "時報テスト")
        Me._B_Test_Notice.UseVisualStyleBackColor = False
        '
        '_B_Test_Voice
        '
        Me._B_Test_Voice.AutoSize = True
        Me._B_Test_Voice.BackColor = System.Drawing.SystemColors.Control
        Me._B_Test_Voice.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Test_Voice.ForeColor = System.Drawing.Color.Blue
        Me._B_Test_Voice.Location = New System.Drawing.Point(369, 36)
        Me._B_Test_Voice.Name = "_B_Test_Voice"
        Me._B_Test_Voice.Size = New System.Drawing.Size(63, 26)
        Me._B_Test_Voice.TabIndex = 6
        Me._B_Test_Voice.TabStop = False
        Me._B_Test_Voice.Text = "テスト 00"
        Me._TT.SetToolTip(Me._B_Test_Voice, "時報テスト")
        Me._B_Test_Voice.UseVisualStyleBackColor = False
        '
        '_B_Upd_Intv
        '
        Me._B_Upd_Intv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._B_Upd_Intv.BackColor = System.Drawing.SystemColors.Control
        Me._B_Upd_Intv.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Upd_Intv.ForeColor = System.Drawing.Color.Red
        Me._B_Upd_Intv.Location = New System.Drawing.Point(7, 183)
        Me._B_Upd_Intv.Name = "_B_Upd_Intv"
        Me._B_Upd_Intv.Size = New System.Drawing.Size(62, 29)
        Me._B_Upd_Intv.TabIndex = 10
        Me._B_Upd_Intv.Text = "更新"
        Me._TT.SetToolTip(Me._B_Upd_Intv, "インターパルセット更新")
        Me._B_Upd_Intv.UseVisualStyleBackColor = False
        '
        '_B_Upd_PlayList
        '
        Me._B_Upd_PlayList.BackColor = System.Drawing.Color.LightCyan
        Me._B_Upd_PlayList.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Upd_PlayList.ForeColor = System.Drawing.Color.Red
        Me._B_Upd_PlayList.Location = New System.Drawing.Point(342, 4)
        Me._B_Upd_PlayList.Name = "_B_Upd_PlayList"
        Me._B_Upd_PlayList.Size = New System.Drawing.Size(47, 21)
        Me._B_Upd_PlayList.TabIndex = 11
        Me._B_Upd_PlayList.Text = "更新"
        Me._TT.SetToolTip(Me._B_Upd_PlayList, "プレイリストの更新")
        Me._B_Upd_PlayList.UseVisualStyleBackColor = False
        '
        '_B_Upd_Task
        '
        Me._B_Upd_Task.BackColor = System.Drawing.SystemColors.Control
        Me._B_Upd_Task.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Upd_Task.ForeColor = System.Drawing.Color.Red
        Me._B_Upd_Task.Location = New System.Drawing.Point(441, 226)
        Me._B_Upd_Task.Name = "_B_Upd_Task"
        Me._B_Upd_Task.Size = New System.Drawing.Size(50, 24)
        Me._B_Upd_Task.TabIndex = 11
        Me._B_Upd_Task.TabStop = False
        Me._B_Upd_Task.Text = "更新"
        Me._TT.SetToolTip(Me._B_Upd_Task, "アラームセット更新")
        Me._B_Upd_Task.UseVisualStyleBackColor = False
        '
        '_CbBx_Act_Task
        '
        Me._CbBx_Act_Task.DisplayMember = "Text"
        Me._CbBx_Act_Task.DropDownWidth = 139
        Me._CbBx_Act_Task.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CbBx_Act_Task.FormattingEnabled = True
        Me._CbBx_Act_Task.Location = New System.Drawing.Point(38, 147)
        Me._CbBx_Act_Task.MaxDropDownItems = 10
        Me._CbBx_Act_Task.Name = "_CbBx_Act_Task"
        Me._CbBx_Act_Task.Size = New System.Drawing.Size(139, 23)
        Me._CbBx_Act_Task.TabIndex = 8
        Me._TT.SetToolTip(Me._CbBx_Act_Task, "動作選択")
        Me._CbBx_Act_Task.ValueMember = "Index"
        '
        '_CbBx_Font_Date
        '
        Me._CbBx_Font_Date.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me._CbBx_Font_Date.DropDownWidth = 250
        Me._CbBx_Font_Date.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CbBx_Font_Date.FormattingEnabled = True
        Me._CbBx_Font_Date.Location = New System.Drawing.Point(35, 126)
        Me._CbBx_Font_Date.MaxDropDownItems = 20
        Me._CbBx_Font_Date.Name = "_CbBx_Font_Date"
        Me._CbBx_Font_Date.Size = New System.Drawing.Size(271, 24)
        Me._CbBx_Font_Date.TabIndex = 20
        Me._CbBx_Font_Date.Text = "フォント"
        '
        '_CbBx_Font_Msg_Scd
        '
        Me._CbBx_Font_Msg_Scd.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me._CbBx_Font_Msg_Scd.DropDownWidth = 250
        Me._CbBx_Font_Msg_Scd.Enabled = False
        Me._CbBx_Font_Msg_Scd.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CbBx_Font_Msg_Scd.FormattingEnabled = True
        Me._CbBx_Font_Msg_Scd.Location = New System.Drawing.Point(5, 36)
        Me._CbBx_Font_Msg_Scd.MaxDropDownItems = 20
        Me._CbBx_Font_Msg_Scd.Name = "_CbBx_Font_Msg_Scd"
        Me._CbBx_Font_Msg_Scd.Size = New System.Drawing.Size(240, 24)
        Me._CbBx_Font_Msg_Scd.TabIndex = 3
        Me._CbBx_Font_Msg_Scd.Text = "フォント"
        '
        '_CbBx_Font_Msg_Timer
        '
        Me._CbBx_Font_Msg_Timer.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me._CbBx_Font_Msg_Timer.DropDownWidth = 250
        Me._CbBx_Font_Msg_Timer.Enabled = False
        Me._CbBx_Font_Msg_Timer.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CbBx_Font_Msg_Timer.FormattingEnabled = True
        Me._CbBx_Font_Msg_Timer.Location = New System.Drawing.Point(5, 36)
        Me._CbBx_Font_Msg_Timer.MaxDropDownItems = 20
        Me._CbBx_Font_Msg_Timer.Name = "_CbBx_Font_Msg_Timer"
        Me._CbBx_Font_Msg_Timer.Size = New System.Drawing.Size(240, 24)
        Me._CbBx_Font_Msg_Timer.TabIndex = 3
        Me._CbBx_Font_Msg_Timer.Text = "フォント"
        '
        '_CbBx_Font_Time
        '
        Me._CbBx_Font_Time.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me._CbBx_Font_Time.DropDownWidth = 250
        Me._CbBx_Font_Time.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CbBx_Font_Time.FormattingEnabled = True
        Me._CbBx_Font_Time.Location = New System.Drawing.Point(35, 158)
        Me._CbBx_Font_Time.MaxDropDownItems = 20
        Me._CbBx_Font_Time.Name = "_CbBx_Font_Time"
        Me._CbBx_Font_Time.Size = New System.Drawing.Size(271, 24)
        Me._CbBx_Font_Time.TabIndex = 30
        Me._CbBx_Font_Time.Text = "フォント"
        '
        '_CbBx_Font_Weather
        '
        Me._CbBx_Font_Weather.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me._CbBx_Font_Weather.DropDownWidth = 250
        Me._CbBx_Font_Weather.Enabled = False
        Me._CbBx_Font_Weather.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CbBx_Font_Weather.FormattingEnabled = True
        Me._CbBx_Font_Weather.Location = New System.Drawing.Point(33, 36)
        Me._CbBx_Font_Weather.MaxDropDownItems = 20
        Me._CbBx_Font_Weather.Name = "_CbBx_Font_Weather"
        Me._CbBx_Font_Weather.Size = New System.Drawing.Size(273, 24)
        Me._CbBx_Font_Weather.TabIndex = 2
        Me._CbBx_Font_Weather.Text = "フォント"
        '
        '_CbBx_Hatch
        '
        Me._CbBx_Hatch.DropDownWidth = 150
        Me._CbBx_Hatch.FormattingEnabled = True
        Me._CbBx_Hatch.Location = New System.Drawing.Point(142, 11)
        Me._CbBx_Hatch.MaxDropDownItems = 20
        Me._CbBx_Hatch.Name = "_CbBx_Hatch"
        Me._CbBx_Hatch.Size = New System.Drawing.Size(118, 20)
        Me._CbBx_Hatch.TabIndex = 10
        '
        '_CbBx_Intv_Set
        '
        Me._CbBx_Intv_Set.DropDownWidth = 111
        Me._CbBx_Intv_Set.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CbBx_Intv_Set.FormattingEnabled = True
        Me._CbBx_Intv_Set.Location = New System.Drawing.Point(10, 15)
        Me._CbBx_Intv_Set.MaxDropDownItems = 20
        Me._CbBx_Intv_Set.Name = "_CbBx_Intv_Set"
        Me._CbBx_Intv_Set.Size = New System.Drawing.Size(264, 23)
        Me._CbBx_Intv_Set.TabIndex = 1
        Me._TT.SetToolTip(Me._CbBx_Intv_Set, "インターバルセット選択")
        '
        '_CbBx_ModItem
        '
        Me._CbBx_ModItem.FormattingEnabled = True
        Me._CbBx_ModItem.Items.AddRange(New Object() {"日付", "曜日(日付)", "時刻", "曜日(時刻)", "天気"})
        Me._CbBx_ModItem.Location = New System.Drawing.Point(5, 15)
        Me._CbBx_ModItem.Name = "_CbBx_ModItem"
        Me._CbBx_ModItem.Size = New System.Drawing.Size(102, 20)
        Me._CbBx_ModItem.TabIndex = 0
        Me._TT.SetToolTip(Me._CbBx_ModItem, "調整する項目")
        '
        '_CbBx_Serch
        '
        Me._CbBx_Serch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._CbBx_Serch.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CbBx_Serch.FormattingEnabled = True
        Me._CbBx_Serch.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me._CbBx_Serch.Location = New System.Drawing.Point(54, 5)
        Me._CbBx_Serch.MaxDropDownItems = 20
        Me._CbBx_Serch.Name = "_CbBx_Serch"
        Me._CbBx_Serch.Size = New System.Drawing.Size(393, 32)
        Me._CbBx_Serch.TabIndex = 0
        '
        '_CbBx_Task_Set
        '
        Me._CbBx_Task_Set.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CbBx_Task_Set.FormattingEnabled = True
        Me._CbBx_Task_Set.Location = New System.Drawing.Point(5, 14)
        Me._CbBx_Task_Set.MaxDropDownItems = 20
        Me._CbBx_Task_Set.Name = "_CbBx_Task_Set"
        Me._CbBx_Task_Set.Size = New System.Drawing.Size(218, 24)
        Me._CbBx_Task_Set.TabIndex = 1
        Me._TT.SetToolTip(Me._CbBx_Task_Set, "アラームセット選択")
        '
        '_ChkB_01_Intv
        '
        Me._ChkB_01_Intv.AutoSize = True
        Me._ChkB_01_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_01_Intv.Location = New System.Drawing.Point(9, 8)
        Me._ChkB_01_Intv.Name = "_ChkB_01_Intv"
        Me._ChkB_01_Intv.Size = New System.Drawing.Size(30, 16)
        Me._ChkB_01_Intv.TabIndex = 1
        Me._ChkB_01_Intv.Text = "1"
        Me._ChkB_01_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_01_Task
        '
        Me._ChkB_01_Task.AutoSize = True
        Me._ChkB_01_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_01_Task.Location = New System.Drawing.Point(9, 8)
        Me._ChkB_01_Task.Name = "_ChkB_01_Task"
        Me._ChkB_01_Task.Size = New System.Drawing.Size(30, 16)
        Me._ChkB_01_Task.TabIndex = 1
        Me._ChkB_01_Task.Text = "1"
        Me._ChkB_01_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_02_Intv
        '
        Me._ChkB_02_Intv.AutoSize = True
        Me._ChkB_02_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_02_Intv.Location = New System.Drawing.Point(9, 28)
        Me._ChkB_02_Intv.Name = "_ChkB_02_Intv"
        Me._ChkB_02_Intv.Size = New System.Drawing.Size(30, 16)
        Me._ChkB_02_Intv.TabIndex = 2
        Me._ChkB_02_Intv.Text = "2"
        Me._ChkB_02_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_02_Task
        '
        Me._ChkB_02_Task.AutoSize = True
        Me._ChkB_02_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_02_Task.Location = New System.Drawing.Point(9, 28)
        Me._ChkB_02_Task.Name = "_ChkB_02_Task"
        Me._ChkB_02_Task.Size = New System.Drawing.Size(30, 16)
        Me._ChkB_02_Task.TabIndex = 2
        Me._ChkB_02_Task.Text = "2"
        Me._ChkB_02_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_03_Intv
        '
        Me._ChkB_03_Intv.AutoSize = True
        Me._ChkB_03_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_03_Intv.Location = New System.Drawing.Point(9, 48)
        Me._ChkB_03_Intv.Name = "_ChkB_03_Intv"
        Me._ChkB_03_Intv.Size = New System.Drawing.Size(30, 16)
        Me._ChkB_03_Intv.TabIndex = 3
        Me._ChkB_03_Intv.Text = "3"
        Me._ChkB_03_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_03_Task
        '
        Me._ChkB_03_Task.AutoSize = True
        Me._ChkB_03_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_03_Task.Location = New System.Drawing.Point(9, 48)
        Me._ChkB_03_Task.Name = "_ChkB_03_Task"
        Me._ChkB_03_Task.Size = New System.Drawing.Size(30, 16)
        Me._ChkB_03_Task.TabIndex = 3
        Me._ChkB_03_Task.Text = "3"
        Me._ChkB_03_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_04_Intv
        '
        Me._ChkB_04_Intv.AutoSize = True
        Me._ChkB_04_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_04_Intv.Location = New System.Drawing.Point(9, 68)
        Me._ChkB_04_Intv.Name = "_ChkB_04_Intv"
        Me._ChkB_04_Intv.Size = New System.Drawing.Size(30, 16)
        Me._ChkB_04_Intv.TabIndex = 4
        Me._ChkB_04_Intv.Text = "4"
        Me._ChkB_04_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_04_Task
        '
        Me._ChkB_04_Task.AutoSize = True
        Me._ChkB_04_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_04_Task.Location = New System.Drawing.Point(9, 68)
        Me._ChkB_04_Task.Name = "_ChkB_04_Task"
        Me._ChkB_04_Task.Size = New System.Drawing.Size(30, 16)
        Me._ChkB_04_Task.TabIndex = 4
        Me._ChkB_04_Task.Text = "4"
        Me._ChkB_04_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_05_Intv
        '
        Me._ChkB_05_Intv.AutoSize = True
        Me._ChkB_05_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_05_Intv.Location = New System.Drawing.Point(9, 88)
        Me._ChkB_05_Intv.Name = "_ChkB_05_Intv"
        Me._ChkB_05_Intv.Size = New System.Drawing.Size(30, 16)
        Me._ChkB_05_Intv.TabIndex = 5
        Me._ChkB_05_Intv.Text = "5"
        Me._ChkB_05_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_05_Task
        '
        Me._ChkB_05_Task.AutoSize = True
        Me._ChkB_05_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_05_Task.Location = New System.Drawing.Point(9, 88)
        Me._ChkB_05_Task.Name = "_ChkB_05_Task"
        Me._ChkB_05_Task.Size = New System.Drawing.Size(30, 16)
        Me._ChkB_05_Task.TabIndex = 5
        Me._ChkB_05_Task.Text = "5"
        Me._ChkB_05_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_06_Intv
        '
        Me._ChkB_06_Intv.AutoSize = True
        Me._ChkB_06_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_06_Intv.Location = New System.Drawing.Point(9, 108)
        Me._ChkB_06_Intv.Name = "_ChkB_06_Intv"
        Me._ChkB_06_Intv.Size = New System.Drawing.Size(30, 16)
        Me._ChkB_06_Intv.TabIndex = 6
        Me._ChkB_06_Intv.Text = "6"
        Me._ChkB_06_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_06_Task
        '
        Me._ChkB_06_Task.AutoSize = True
        Me._ChkB_06_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_06_Task.Location = New System.Drawing.Point(9, 108)
        Me._ChkB_06_Task.Name = "_ChkB_06_Task"
        Me._ChkB_06_Task.Size = New System.Drawing.Size(30, 16)
        Me._ChkB_06_Task.TabIndex = 6
        Me._ChkB_06_Task.Text = "6"
        Me._ChkB_06_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_07_Intv
        '
        Me._ChkB_07_Intv.AutoSize = True
        Me._ChkB_07_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_07_Intv.Location = New System.Drawing.Point(9, 128)
        Me._ChkB_07_Intv.Name = "_ChkB_07_Intv"
        Me._ChkB_07_Intv.Size = New System.Drawing.Size(30, 16)
        Me._ChkB_07_Intv.TabIndex = 7
        Me._ChkB_07_Intv.Text = "7"
        Me._ChkB_07_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_07_Task
        '
        Me._ChkB_07_Task.AutoSize = True
        Me._ChkB_07_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_07_Task.Location = New System.Drawing.Point(9, 128)
        Me._ChkB_07_Task.Name = "_ChkB_07_Task"
        Me._ChkB_07_Task.Size = New System.Drawing.Size(30, 16)
        Me._ChkB_07_Task.TabIndex = 7
        Me._ChkB_07_Task.Text = "7"
        Me._ChkB_07_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_08_Intv
        '
        Me._ChkB_08_Intv.AutoSize = True
        Me._ChkB_08_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_08_Intv.Location = New System.Drawing.Point(9, 148)
        Me._ChkB_08_Intv.Name = "_ChkB_08_Intv"
        Me._ChkB_08_Intv.Size = New System.Drawing.Size(30, 16)
        Me._ChkB_08_Intv.TabIndex = 8
        Me._ChkB_08_Intv.Text = "8"
        Me._ChkB_08_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_08_Task
        '
        Me._ChkB_08_Task.AutoSize = True
        Me._ChkB_08_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_08_Task.Location = New System.Drawing.Point(9, 148)
        Me._ChkB_08_Task.Name = "_ChkB_08_Task"
        Me._ChkB_08_Task.Size = New System.Drawing.Size(30, 16)
        Me._ChkB_08_Task.TabIndex = 8
        Me._ChkB_08_Task.Text = "8"
        Me._ChkB_08_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_09_Intv
        '
        Me._ChkB_09_Intv.AutoSize = True
        Me._ChkB_09_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_09_Intv.Location = New System.Drawing.Point(9, 168)
        Me._ChkB_09_Intv.Name = "_ChkB_09_Intv"
        Me._ChkB_09_Intv.Size = New System.Drawing.Size(30, 16)
        Me._ChkB_09_Intv.TabIndex = 9
        Me._ChkB_09_Intv.Text = "9"
        Me._ChkB_09_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_09_Task
        '
        Me._ChkB_09_Task.AutoSize = True
        Me._ChkB_09_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_09_Task.Location = New System.Drawing.Point(9, 168)
        Me._ChkB_09_Task.Name = "_ChkB_09_Task"
        Me._ChkB_09_Task.Size = New System.Drawing.Size(30, 16)
        Me._ChkB_09_Task.TabIndex = 9
        Me._ChkB_09_Task.Text = "9"
        Me._ChkB_09_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_10_Intv
        '
        Me._ChkB_10_Intv.AutoSize = True
        Me._ChkB_10_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_10_Intv.Location = New System.Drawing.Point(9, 188)
        Me._ChkB_10_Intv.Name = "_ChkB_10_Intv"
        Me._ChkB_10_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_10_Intv.TabIndex = 10
        Me._ChkB_10_Intv.Text = "10"
        Me._ChkB_10_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_10_Task
        '
        Me._ChkB_10_Task.AutoSize = True
        Me._ChkB_10_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_10_Task.Location = New System.Drawing.Point(9, 188)
        Me._ChkB_10_Task.Name = "_ChkB_10_Task"
        Me._ChkB_10_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_10_Task.TabIndex = 10
        Me._ChkB_10_Task.Text = "10"
        Me._ChkB_10_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_11_Intv
        '
        Me._ChkB_11_Intv.AutoSize = True
        Me._ChkB_11_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_11_Intv.Location = New System.Drawing.Point(57, 8)
        Me._ChkB_11_Intv.Name = "_ChkB_11_Intv"
        Me._ChkB_11_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_11_Intv.TabIndex = 11
        Me._ChkB_11_Intv.Text = "11"
        Me._ChkB_11_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_11_Task
        '
        Me._ChkB_11_Task.AutoSize = True
        Me._ChkB_11_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_11_Task.Location = New System.Drawing.Point(57, 8)
        Me._ChkB_11_Task.Name = "_ChkB_11_Task"
        Me._ChkB_11_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_11_Task.TabIndex = 11
        Me._ChkB_11_Task.Text = "11"
        Me._ChkB_11_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_12_Intv
        '
        Me._ChkB_12_Intv.AutoSize = True
        Me._ChkB_12_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_12_Intv.Location = New System.Drawing.Point(57, 28)
        Me._ChkB_12_Intv.Name = "_ChkB_12_Intv"
        Me._ChkB_12_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_12_Intv.TabIndex = 12
        Me._ChkB_12_Intv.Text = "12"
        Me._ChkB_12_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_12_Task
        '
        Me._ChkB_12_Task.AutoSize = True
        Me._ChkB_12_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_12_Task.Location = New System.Drawing.Point(57, 28)
        Me._ChkB_12_Task.Name = "_ChkB_12_Task"
        Me._ChkB_12_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_12_Task.TabIndex = 12
        Me._ChkB_12_Task.Text = "12"
        Me._ChkB_12_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_13_Intv
        '
        Me._ChkB_13_Intv.AutoSize = True
        Me._ChkB_13_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_13_Intv.Location = New System.Drawing.Point(57, 48)
        Me._ChkB_13_Intv.Name = "_ChkB_13_Intv"
        Me._ChkB_13_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_13_Intv.TabIndex = 13
        Me._ChkB_13_Intv.Text = "13"
        Me._ChkB_13_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_13_Task
        '
        Me._ChkB_13_Task.AutoSize = True
        Me._ChkB_13_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_13_Task.Location = New System.Drawing.Point(57, 48)
        Me._ChkB_13_Task.Name = "_ChkB_13_Task"
        Me._ChkB_13_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_13_Task.TabIndex = 13
        Me._ChkB_13_Task.Text = "13"
        Me._ChkB_13_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_14_Intv
        '
        Me._ChkB_14_Intv.AutoSize = True
        Me._ChkB_14_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_14_Intv.Location = New System.Drawing.Point(57, 68)
        Me._ChkB_14_Intv.Name = "_ChkB_14_Intv"
        Me._ChkB_14_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_14_Intv.TabIndex = 14
        Me._ChkB_14_Intv.Text = "14"
        Me._ChkB_14_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_14_Task
        '
        Me._ChkB_14_Task.AutoSize = True
        Me._ChkB_14_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_14_Task.Location = New System.Drawing.Point(57, 68)
        Me._ChkB_14_Task.Name = "_ChkB_14_Task"
        Me._ChkB_14_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_14_Task.TabIndex = 14
        Me._ChkB_14_Task.Text = "14"
        Me._ChkB_14_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_15_Intv
        '
        Me._ChkB_15_Intv.AutoSize = True
        Me._ChkB_15_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_15_Intv.Location = New System.Drawing.Point(57, 88)
        Me._ChkB_15_Intv.Name = "_ChkB_15_Intv"
        Me._ChkB_15_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_15_Intv.TabIndex = 15
        Me._ChkB_15_Intv.Text = "15"
        Me._ChkB_15_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_15_Task
        '
        Me._ChkB_15_Task.AutoSize = True
        Me._ChkB_15_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_15_Task.Location = New System.Drawing.Point(57, 88)
        Me._ChkB_15_Task.Name = "_ChkB_15_Task"
        Me._ChkB_15_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_15_Task.TabIndex = 15
        Me._ChkB_15_Task.Text = "15"
        Me._ChkB_15_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_16_Intv
        '
        Me._ChkB_16_Intv.AutoSize = True
        Me._ChkB_16_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_16_Intv.Location = New System.Drawing.Point(57, 108)
        Me._ChkB_16_Intv.Name = "_ChkB_16_Intv"
        Me._ChkB_16_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_16_Intv.TabIndex = 16
        Me._ChkB_16_Intv.Text = "16"
        Me._ChkB_16_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_16_Task
        '
        Me._ChkB_16_Task.AutoSize = True
        Me._ChkB_16_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_16_Task.Location = New System.Drawing.Point(57, 108)
        Me._ChkB_16_Task.Name = "_ChkB_16_Task"
        Me._ChkB_16_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_16_Task.TabIndex = 16
        Me._ChkB_16_Task.Text = "16"
        Me._ChkB_16_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_17_Intv
        '
        Me._ChkB_17_Intv.AutoSize = True
        Me._ChkB_17_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_17_Intv.Location = New System.Drawing.Point(57, 128)
        Me._ChkB_17_Intv.Name = "_ChkB_17_Intv"
        Me._ChkB_17_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_17_Intv.TabIndex = 17
        Me._ChkB_17_Intv.Text = "17"
        Me._ChkB_17_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_17_Task
        '
        Me._ChkB_17_Task.AutoSize = True
        Me._ChkB_17_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_17_Task.Location = New System.Drawing.Point(57, 128)
        Me._ChkB_17_Task.Name = "_ChkB_17_Task"
        Me._ChkB_17_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_17_Task.TabIndex = 17
        Me._ChkB_17_Task.Text = "17"
        Me._ChkB_17_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_18_Intv
        '
        Me._ChkB_18_Intv.AutoSize = True
        Me._ChkB_18_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_18_Intv.Location = New System.Drawing.Point(57, 148)
        Me._ChkB_18_Intv.Name = "_ChkB_18_Intv"
        Me._ChkB_18_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_18_Intv.TabIndex = 18
        Me._ChkB_18_Intv.Text = "18"
        Me._ChkB_18_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_18_Task
        '
        Me._ChkB_18_Task.AutoSize = True
        Me._ChkB_18_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_18_Task.Location = New System.Drawing.Point(57, 148)
        Me._ChkB_18_Task.Name = "_ChkB_18_Task"
        Me._ChkB_18_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_18_Task.TabIndex = 18
        Me._ChkB_18_Task.Text = "18"
        Me._ChkB_18_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_19_Intv
        '
        Me._ChkB_19_Intv.AutoSize = True
        Me._ChkB_19_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_19_Intv.Location = New System.Drawing.Point(57, 168)
        Me._ChkB_19_Intv.Name = "_ChkB_19_Intv"
        Me._ChkB_19_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_19_Intv.TabIndex = 19
        Me._ChkB_19_Intv.Text = "19"
        Me._ChkB_19_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_19_Task
        '
        Me._ChkB_19_Task.AutoSize = True
        Me._ChkB_19_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_19_Task.Location = New System.Drawing.Point(57, 168)
        Me._ChkB_19_Task.Name = "_ChkB_19_Task"
        Me._ChkB_19_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_19_Task.TabIndex = 19
        Me._ChkB_19_Task.Text = "19"
        Me._ChkB_19_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_1Line
        '
        Me._ChkB_1Line.AutoSize = True
        Me._ChkB_1Line.Enabled = False
        Me._ChkB_1Line.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_1Line.Location = New System.Drawing.Point(14, 345)
        Me._ChkB_1Line.Name = "_ChkB_1Line"
        Me._ChkB_1Line.Size = New System.Drawing.Size(66, 16)
        Me._ChkB_1Line.TabIndex = 19
        Me._ChkB_1Line.Text = "1行表示"
        Me._TT.SetToolTip(Me._ChkB_1Line, "全てを1行で表示")
        Me._ChkB_1Line.UseVisualStyleBackColor = True
        '
        '_ChkB_20_Intv
        '
        Me._ChkB_20_Intv.AutoSize = True
        Me._ChkB_20_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_20_Intv.Location = New System.Drawing.Point(57, 188)
        Me._ChkB_20_Intv.Name = "_ChkB_20_Intv"
        Me._ChkB_20_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_20_Intv.TabIndex = 20
        Me._ChkB_20_Intv.Text = "20"
        Me._ChkB_20_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_20_Task
        '
        Me._ChkB_20_Task.AutoSize = True
        Me._ChkB_20_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_20_Task.Location = New System.Drawing.Point(57, 188)
        Me._ChkB_20_Task.Name = "_ChkB_20_Task"
        Me._ChkB_20_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_20_Task.TabIndex = 20
        Me._ChkB_20_Task.Text = "20"
        Me._ChkB_20_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_21_Intv
        '
        Me._ChkB_21_Intv.AutoSize = True
        Me._ChkB_21_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_21_Intv.Location = New System.Drawing.Point(108, 8)
        Me._ChkB_21_Intv.Name = "_ChkB_21_Intv"
        Me._ChkB_21_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_21_Intv.TabIndex = 21
        Me._ChkB_21_Intv.Text = "21"
        Me._ChkB_21_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_21_Task
        '
        Me._ChkB_21_Task.AutoSize = True
        Me._ChkB_21_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_21_Task.Location = New System.Drawing.Point(108, 8)
        Me._ChkB_21_Task.Name = "_ChkB_21_Task"
        Me._ChkB_21_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_21_Task.TabIndex = 21
        Me._ChkB_21_Task.Text = "21"
        Me._ChkB_21_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_22_Intv
        '
        Me._ChkB_22_Intv.AutoSize = True
        Me._ChkB_22_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_22_Intv.Location = New System.Drawing.Point(108, 28)
        Me._ChkB_22_Intv.Name = "_ChkB_22_Intv"
        Me._ChkB_22_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_22_Intv.TabIndex = 22
        Me._ChkB_22_Intv.Text = "22"
        Me._ChkB_22_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_22_Task
        '
        Me._ChkB_22_Task.AutoSize = True
        Me._ChkB_22_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_22_Task.Location = New System.Drawing.Point(108, 28)
        Me._ChkB_22_Task.Name = "_ChkB_22_Task"
        Me._ChkB_22_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_22_Task.TabIndex = 22
        Me._ChkB_22_Task.Text = "22"
        Me._ChkB_22_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_23_Intv
        '
        Me._ChkB_23_Intv.AutoSize = True
        Me._ChkB_23_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_23_Intv.Location = New System.Drawing.Point(108, 48)
        Me._ChkB_23_Intv.Name = "_ChkB_23_Intv"
        Me._ChkB_23_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_23_Intv.TabIndex = 23
        Me._ChkB_23_Intv.Text = "23"
        Me._ChkB_23_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_23_Task
        '
        Me._ChkB_23_Task.AutoSize = True
        Me._ChkB_23_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_23_Task.Location = New System.Drawing.Point(108, 48)
        Me._ChkB_23_Task.Name = "_ChkB_23_Task"
        Me._ChkB_23_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_23_Task.TabIndex = 23
        Me._ChkB_23_Task.Text = "23"
        Me._ChkB_23_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_24_Intv
        '
        Me._ChkB_24_Intv.AutoSize = True
        Me._ChkB_24_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_24_Intv.Location = New System.Drawing.Point(108, 68)
        Me._ChkB_24_Intv.Name = "_ChkB_24_Intv"
        Me._ChkB_24_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_24_Intv.TabIndex = 24
        Me._ChkB_24_Intv.Text = "24"
        Me._ChkB_24_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_24_Task
        '
        Me._ChkB_24_Task.AutoSize = True
        Me._ChkB_24_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_24_Task.Location = New System.Drawing.Point(108, 68)
        Me._ChkB_24_Task.Name = "_ChkB_24_Task"
        Me._ChkB_24_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_24_Task.TabIndex = 24
        Me._ChkB_24_Task.Text = "24"
        Me._ChkB_24_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_25_Intv
        '
        Me._ChkB_25_Intv.AutoSize = True
        Me._ChkB_25_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_25_Intv.Location = New System.Drawing.Point(108, 88)
        Me._ChkB_25_Intv.Name = "_ChkB_25_Intv"
        Me._ChkB_25_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_25_Intv.TabIndex = 25
        Me._ChkB_25_Intv.Text = "25"
        Me._ChkB_25_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_25_Task
        '
        Me._ChkB_25_Task.AutoSize = True
        Me._ChkB_25_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_25_Task.Location = New System.Drawing.Point(108, 88)
        Me._ChkB_25_Task.Name = "_ChkB_25_Task"
        Me._ChkB_25_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_25_Task.TabIndex = 25
        Me._ChkB_25_Task.Text = "25"
        Me._ChkB_25_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_26_Intv
        '
        Me._ChkB_26_Intv.AutoSize = True
        Me._ChkB_26_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_26_Intv.Location = New System.Drawing.Point(108, 108)
        Me._ChkB_26_Intv.Name = "_ChkB_26_Intv"
        Me._ChkB_26_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_26_Intv.TabIndex = 26
        Me._ChkB_26_Intv.Text = "26"
        Me._ChkB_26_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_26_Task
        '
        Me._ChkB_26_Task.AutoSize = True
        Me._ChkB_26_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_26_Task.Location = New System.Drawing.Point(108, 108)
        Me._ChkB_26_Task.Name = "_ChkB_26_Task"
        Me._ChkB_26_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_26_Task.TabIndex = 26
        Me._ChkB_26_Task.Text = "26"
        Me._ChkB_26_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_27_Intv
        '
        Me._ChkB_27_Intv.AutoSize = True
        Me._ChkB_27_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_27_Intv.Location = New System.Drawing.Point(108, 128)
        Me._ChkB_27_Intv.Name = "_ChkB_27_Intv"
        Me._ChkB_27_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_27_Intv.TabIndex = 27
        Me._ChkB_27_Intv.Text = "27"
        Me._ChkB_27_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_27_Task
        '
        Me._ChkB_27_Task.AutoSize = True
        Me._ChkB_27_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_27_Task.Location = New System.Drawing.Point(108, 128)
        Me._ChkB_27_Task.Name = "_ChkB_27_Task"
        Me._ChkB_27_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_27_Task.TabIndex = 27
        Me._ChkB_27_Task.Text = "27"
        Me._ChkB_27_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_28_Intv
        '
        Me._ChkB_28_Intv.AutoSize = True
        Me._ChkB_28_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_28_Intv.Location = New System.Drawing.Point(108, 148)
        Me._ChkB_28_Intv.Name = "_ChkB_28_Intv"
        Me._ChkB_28_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_28_Intv.TabIndex = 28
        Me._ChkB_28_Intv.Text = "28"
        Me._ChkB_28_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_28_Task
        '
        Me._ChkB_28_Task.AutoSize = True
        Me._ChkB_28_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_28_Task.Location = New System.Drawing.Point(108, 148)
        Me._ChkB_28_Task.Name = "_ChkB_28_Task"
        Me._ChkB_28_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_28_Task.TabIndex = 28
        Me._ChkB_28_Task.Text = "28"
        Me._ChkB_28_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_29_Intv
        '
        Me._ChkB_29_Intv.AutoSize = True
        Me._ChkB_29_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_29_Intv.Location = New System.Drawing.Point(108, 168)
        Me._ChkB_29_Intv.Name = "_ChkB_29_Intv"
        Me._ChkB_29_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_29_Intv.TabIndex = 29
        Me._ChkB_29_Intv.Text = "29"
        Me._ChkB_29_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_29_Task
        '
        Me._ChkB_29_Task.AutoSize = True
        Me._ChkB_29_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_29_Task.Location = New System.Drawing.Point(108, 168)
        Me._ChkB_29_Task.Name = "_ChkB_29_Task"
        Me._ChkB_29_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_29_Task.TabIndex = 29
        Me._ChkB_29_Task.Text = "29"
        Me._ChkB_29_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_30_Intv
        '
        Me._ChkB_30_Intv.AutoSize = True
        Me._ChkB_30_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_30_Intv.Location = New System.Drawing.Point(108, 188)
        Me._ChkB_30_Intv.Name = "_ChkB_30_Intv"
        Me._ChkB_30_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_30_Intv.TabIndex = 30
        Me._ChkB_30_Intv.Text = "30"
        Me._ChkB_30_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_30_Task
        '
        Me._ChkB_30_Task.AutoSize = True
        Me._ChkB_30_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_30_Task.Location = New System.Drawing.Point(108, 188)
        Me._ChkB_30_Task.Name = "_ChkB_30_Task"
        Me._ChkB_30_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_30_Task.TabIndex = 30
        Me._ChkB_30_Task.Text = "30"
        Me._ChkB_30_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_31_Intv
        '
        Me._ChkB_31_Intv.AutoSize = True
        Me._ChkB_31_Intv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_31_Intv.Location = New System.Drawing.Point(162, 8)
        Me._ChkB_31_Intv.Name = "_ChkB_31_Intv"
        Me._ChkB_31_Intv.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_31_Intv.TabIndex = 31
        Me._ChkB_31_Intv.Text = "31"
        Me._ChkB_31_Intv.UseVisualStyleBackColor = True
        '
        '_ChkB_31_Task
        '
        Me._ChkB_31_Task.AutoSize = True
        Me._ChkB_31_Task.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._ChkB_31_Task.Location = New System.Drawing.Point(162, 8)
        Me._ChkB_31_Task.Name = "_ChkB_31_Task"
        Me._ChkB_31_Task.Size = New System.Drawing.Size(36, 16)
        Me._ChkB_31_Task.TabIndex = 31
        Me._ChkB_31_Task.Text = "31"
        Me._ChkB_31_Task.UseVisualStyleBackColor = True
        '
        '_ChkB_Analog
        '
        Me._ChkB_Analog.AutoSize = True
        Me._ChkB_Analog.Checked = True
        Me._ChkB_Analog.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_Analog.ForeColor = System.Drawing.Color.Maroon
        Me._ChkB_Analog.Location = New System.Drawing.Point(16, 201)
        Me._ChkB_Analog.Name = "_ChkB_Analog"
        Me._ChkB_Analog.Size = New System.Drawing.Size(61, 16)
        Me._ChkB_Analog.TabIndex = 10
        Me._ChkB_Analog.Text = "アナログ"
        Me._TT.SetToolTip(Me._ChkB_Analog, "アナログ部分の有無")
        Me._ChkB_Analog.UseVisualStyleBackColor = True
        '
        '_ChkB_BaseWeekday_Task_Fri
        '
        Me._ChkB_BaseWeekday_Task_Fri.AutoSize = True
        Me._ChkB_BaseWeekday_Task_Fri.Checked = True
        Me._ChkB_BaseWeekday_Task_Fri.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_BaseWeekday_Task_Fri.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_BaseWeekday_Task_Fri.Location = New System.Drawing.Point(165, 28)
        Me._ChkB_BaseWeekday_Task_Fri.Name = "_ChkB_BaseWeekday_Task_Fri"
        Me._ChkB_BaseWeekday_Task_Fri.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_BaseWeekday_Task_Fri.TabIndex = 6
        Me._ChkB_BaseWeekday_Task_Fri.UseVisualStyleBackColor = True
        '
        '_ChkB_BaseWeekday_Task_Mon
        '
        Me._ChkB_BaseWeekday_Task_Mon.AutoSize = True
        Me._ChkB_BaseWeekday_Task_Mon.Checked = True
        Me._ChkB_BaseWeekday_Task_Mon.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_BaseWeekday_Task_Mon.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_BaseWeekday_Task_Mon.Location = New System.Drawing.Point(85, 28)
        Me._ChkB_BaseWeekday_Task_Mon.Name = "_ChkB_BaseWeekday_Task_Mon"
        Me._ChkB_BaseWeekday_Task_Mon.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_BaseWeekday_Task_Mon.TabIndex = 2
        Me._ChkB_BaseWeekday_Task_Mon.UseVisualStyleBackColor = True
        '
        '_ChkB_BaseWeekday_Task_Sat
        '
        Me._ChkB_BaseWeekday_Task_Sat.AutoSize = True
        Me._ChkB_BaseWeekday_Task_Sat.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_BaseWeekday_Task_Sat.Location = New System.Drawing.Point(185, 28)
        Me._ChkB_BaseWeekday_Task_Sat.Name = "_ChkB_BaseWeekday_Task_Sat"
        Me._ChkB_BaseWeekday_Task_Sat.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_BaseWeekday_Task_Sat.TabIndex = 7
        Me._ChkB_BaseWeekday_Task_Sat.UseVisualStyleBackColor = True
        '
        '_ChkB_BaseWeekday_Task_Sun
        '
        Me._ChkB_BaseWeekday_Task_Sun.AutoSize = True
        Me._ChkB_BaseWeekday_Task_Sun.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_BaseWeekday_Task_Sun.Location = New System.Drawing.Point(65, 28)
        Me._ChkB_BaseWeekday_Task_Sun.Name = "_ChkB_BaseWeekday_Task_Sun"
        Me._ChkB_BaseWeekday_Task_Sun.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_BaseWeekday_Task_Sun.TabIndex = 1
        Me._ChkB_BaseWeekday_Task_Sun.UseVisualStyleBackColor = True
        '
        '_ChkB_BaseWeekday_Task_Thu
        '
        Me._ChkB_BaseWeekday_Task_Thu.AutoSize = True
        Me._ChkB_BaseWeekday_Task_Thu.Checked = True
        Me._ChkB_BaseWeekday_Task_Thu.CheckState = System.Windows.Forms.CheckState.Checked
        Me._ChkB_BaseWeekday_Task_Thu.ForeColor = System.Drawing.Color.Blue
        Me._ChkB_BaseWeekday_Task_Thu.Location = New System.Drawing.Point(145, 28)
        Me._ChkB_BaseWeekday_Task_Thu.Name = "_ChkB_BaseWeekday_Task_Thu"
        Me._ChkB_BaseWeekday_Task_Thu.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_BaseWeekday_Task_Thu.TabIndex = 5
        Me._ChkB_BaseWeekday_Task_Thu.UseVisualStyleBackColor = True
        '
        '_ChkB_BaseWeekday_Task_Tue
        '
        Me._ChkB_BaseWeekday_Task_Tue.AutoSize = True
        Me._ChkB_BaseWeekday_Task_Tue.Checked = True
    End Sub
End Class
