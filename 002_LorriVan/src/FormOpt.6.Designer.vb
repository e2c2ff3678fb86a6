Partial Class FormOpt
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me._ChkB_Y_7_Task.Location = New System.Drawing.Point(26, 95)
        Me._ChkB_Y_7_Task.Name = "_ChkB_Y_7_Task"
        Me._ChkB_Y_7_Task.Size = New System.Drawing.Size(15, 14)
        Me._ChkB_Y_7_Task.TabIndex = 7
        Me._ChkB_Y_7_Task.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip2
        '
        Me._CMS_Intv.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._MI_01, Me._MI_02, Me._MI_03, Me._MI_04, Me._MI_05, Me._MI_10, Me._MI_15, Me._MI_20, Me._MI_30, Me._MI_60})
        Me._CMS_Intv.Name = "ContextMenuStrip2"
        Me._CMS_Intv.Size = New System.Drawing.Size(113, 224)
        '
        '_MI_01
        '
        Me._MI_01.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me._MI_01.Name = "_MI_01"
        Me._MI_01.Size = New System.Drawing.Size(112, 22)
        Me._MI_01.Text = "1分毎"
        '
        '_MI_02
        '
        Me._MI_02.Name = "_MI_02"
        Me._MI_02.Size = New System.Drawing.Size(112, 22)
        Me._MI_02.Text = "2分毎"
        '
        '_MI_03
        '
        Me._MI_03.Name = "_MI_03"
        Me._MI_03.Size = New System.Drawing.Size(112, 22)
        Me._MI_03.Text = "3分毎"
        '
        '_MI_04
        '
        Me._MI_04.Name = "_MI_04"
        Me._MI_04.Size = New System.Drawing.Size(112, 22)
        Me._MI_04.Text = "4分毎"
        '
        '_MI_05
        '
        Me._MI_05.Name = "_MI_05"
        Me._MI_05.Size = New System.Drawing.Size(112, 22)
        Me._MI_05.Text = "5分毎"
        '
        '_MI_10
        '
        Me._MI_10.Name = "_MI_10"
        Me._MI_10.Size = New System.Drawing.Size(112, 22)
        Me._MI_10.Text = "10分毎"
        '
        '_MI_15
        '
        Me._MI_15.Name = "_MI_15"
        Me._MI_15.Size = New System.Drawing.Size(112, 22)
        Me._MI_15.Text = "15分毎"
        '
        '_MI_20
        '
        Me._MI_20.Name = "_MI_20"
        Me._MI_20.Size = New System.Drawing.Size(112, 22)
        Me._MI_20.Text = "20分毎"
        '
        '_MI_30
        '
        Me._MI_30.Name = "_MI_30"
        Me._MI_30.Size = New System.Drawing.Size(112, 22)
        Me._MI_30.Text = "30分毎"
        '
        '_MI_60
        '
        Me._MI_60.Name = "_MI_60"
        Me._MI_60.Size = New System.Drawing.Size(112, 22)
        Me._MI_60.Text = "1時間毎"
        '
        '_GB_Alarm_Vol
        '
        Me._GB_Alarm_Vol.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._GB_Alarm_Vol.Controls.Add(Me._B_Test_Alarm1)
        Me._GB_Alarm_Vol.Controls.Add(Me._B_Test_Alarm2)
        Me._GB_Alarm_Vol.Controls.Add(Me._HSB_Alarm1)
        Me._GB_Alarm_Vol.Controls.Add(Me._HSB_Alarm2)
        Me._GB_Alarm_Vol.Controls.Add(Me._UD_Max_Alarm)
        Me._GB_Alarm_Vol.Controls.Add(Me._L_1_07)
        Me._GB_Alarm_Vol.Controls.Add(Me._L_1_06)
        Me._GB_Alarm_Vol.Controls.Add(Me._L_1_08)
        Me._GB_Alarm_Vol.Controls.Add(Me._L_1_05)
        Me._GB_Alarm_Vol.Controls.Add(Me._L_1_09)
        Me._GB_Alarm_Vol.Location = New System.Drawing.Point(6, 335)
        Me._GB_Alarm_Vol.Name = "_GB_Alarm_Vol"
        Me._GB_Alarm_Vol.Size = New System.Drawing.Size(366, 91)
        Me._GB_Alarm_Vol.TabIndex = 76
        Me._GB_Alarm_Vol.TabStop = False
        Me._GB_Alarm_Vol.Text = "アラーム音"
        Me._TT.SetToolTip(Me._GB_Alarm_Vol, "アラーム音の設定")
        '
        '_HSB_Alarm1
        '
        Me._HSB_Alarm1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._HSB_Alarm1.LargeChange = 5
        Me._HSB_Alarm1.Location = New System.Drawing.Point(66, 18)
        Me._HSB_Alarm1.Maximum = 109
        Me._HSB_Alarm1.Name = "_HSB_Alarm1"
        Me._HSB_Alarm1.Size = New System.Drawing.Size(229, 14)
        Me._HSB_Alarm1.TabIndex = 1
        '
        '_HSB_Alarm2
        '
        Me._HSB_Alarm2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._HSB_Alarm2.LargeChange = 5
        Me._HSB_Alarm2.Location = New System.Drawing.Point(66, 41)
        Me._HSB_Alarm2.Maximum = 109
        Me._HSB_Alarm2.Name = "_HSB_Alarm2"
        Me._HSB_Alarm2.Size = New System.Drawing.Size(229, 14)
        Me._HSB_Alarm2.TabIndex = 3
        '
        '_UD_Max_Alarm
        '
        Me._UD_Max_Alarm.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Max_Alarm.AllowKeyInput = False
        Me._UD_Max_Alarm.AutoIncrement = True
        Me._UD_Max_Alarm.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_Max_Alarm.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Max_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Max_Alarm.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.posStart
        Me._UD_Max_Alarm.DecimalPlaces = 0
        Me._UD_Max_Alarm.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_Max_Alarm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._UD_Max_Alarm.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Max_Alarm.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Max_Alarm.InputType = OzUD.OzUD.EnumInputType.dat_Int
        Me._UD_Max_Alarm.InsertMode = False
        Me._UD_Max_Alarm.IntDate = 0
        Me._UD_Max_Alarm.IntTime = 0
        Me._UD_Max_Alarm.Location = New System.Drawing.Point(98, 61)
        Me._UD_Max_Alarm.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Max_Alarm.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me._UD_Max_Alarm.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Max_Alarm.Name = "_UD_Max_Alarm"
        Me._UD_Max_Alarm.PaddingZeroLength = 0
        Me._UD_Max_Alarm.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Max_Alarm.SelectionColor = System.Drawing.Color.Blue
        Me._UD_Max_Alarm.Size = New System.Drawing.Size(48, 21)
        Me._UD_Max_Alarm.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Max_Alarm.TabIndex = 5
        Me._UD_Max_Alarm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_Max_Alarm.ThousandsSeparator = False
        Me._UD_Max_Alarm.Value = New Decimal(New Integer() {20, 0, 0, 0})
        Me._UD_Max_Alarm.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.valNO
        '
        '_L_1_07
        '
        Me._L_1_07.AutoSize = True
        Me._L_1_07.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._L_1_07.Location = New System.Drawing.Point(146, 66)
        Me._L_1_07.Name = "_L_1_07"
        Me._L_1_07.Size = New System.Drawing.Size(17, 12)
        Me._L_1_07.TabIndex = 75
        Me._L_1_07.Text = "分"
        '
        '_L_1_06
        '
        Me._L_1_06.AutoSize = True
        Me._L_1_06.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._L_1_06.Location = New System.Drawing.Point(5, 66)
        Me._L_1_06.Name = "_L_1_06"
        Me._L_1_06.Size = New System.Drawing.Size(90, 12)
        Me._L_1_06.TabIndex = 74
        Me._L_1_06.Text = "最大アラーム時間"
        '
        '_L_1_08
        '
        Me._L_1_08.AutoSize = True
        Me._L_1_08.ForeColor = System.Drawing.Color.Blue
        Me._L_1_08.Location = New System.Drawing.Point(24, 42)
        Me._L_1_08.Name = "_L_1_08"
        Me._L_1_08.Size = New System.Drawing.Size(37, 12)
        Me._L_1_08.TabIndex = 74
        Me._L_1_08.Text = "(最大)"
        '
        '_L_1_05
        '
        Me._L_1_05.AutoSize = True
        Me._L_1_05.Location = New System.Drawing.Point(12, 19)
        Me._L_1_05.Name = "_L_1_05"
        Me._L_1_05.Size = New System.Drawing.Size(50, 12)
        Me._L_1_05.TabIndex = 72
        Me._L_1_05.Text = "ボリューム"
        '
        '_L_1_09
        '
        Me._L_1_09.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._L_1_09.ForeColor = System.Drawing.Color.Blue
        Me._L_1_09.Location = New System.Drawing.Point(173, 61)
        Me._L_1_09.Name = "_L_1_09"
        Me._L_1_09.Size = New System.Drawing.Size(183, 25)
        Me._L_1_09.TabIndex = 76
        Me._L_1_09.Text = "30秒毎に10段階に分けてボリュームが上がっていきます"
        '
        '_GB_BaseWeekday
        '
        Me._GB_BaseWeekday.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._GB_BaseWeekday.Controls.Add(Me._RB_BaseWeekday_Task_Sat)
        Me._GB_BaseWeekday.Controls.Add(Me._RB_BaseWeekday_Task_Fri)
        Me._GB_BaseWeekday.Controls.Add(Me._RB_BaseWeekday_Task_Thu)
        Me._GB_BaseWeekday.Controls.Add(Me._RB_BaseWeekday_Task_Wed)
        Me._GB_BaseWeekday.Controls.Add(Me._RB_BaseWeekday_Task_Tue)
        Me._GB_BaseWeekday.Controls.Add(Me._RB_BaseWeekday_Task_Mon)
        Me._GB_BaseWeekday.Controls.Add(Me._RB_BaseWeekday_Task_Sun)
        Me._GB_BaseWeekday.Controls.Add(Me._ChkB_BaseWeekday_Task_Sat)
        Me._GB_BaseWeekday.Controls.Add(Me._ChkB_BaseWeekday_Task_Fri)
        Me._GB_BaseWeekday.Controls.Add(Me._ChkB_BaseWeekday_Task_Thu)
        Me._GB_BaseWeekday.Controls.Add(Me._ChkB_BaseWeekday_Task_Wed)
        Me._GB_BaseWeekday.Controls.Add(Me._ChkB_BaseWeekday_Task_Tue)
        Me._GB_BaseWeekday.Controls.Add(Me._ChkB_BaseWeekday_Task_Mon)
        Me._GB_BaseWeekday.Controls.Add(Me._ChkB_BaseWeekday_Task_Sun)
        Me._GB_BaseWeekday.Controls.Add(Me._L_10)
        Me._GB_BaseWeekday.Controls.Add(Me._L_11)
        Me._GB_BaseWeekday.Location = New System.Drawing.Point(229, 214)
        Me._GB_BaseWeekday.Name = "_GB_BaseWeekday"
        Me._GB_BaseWeekday.Size = New System.Drawing.Size(206, 64)
        Me._GB_BaseWeekday.TabIndex = 79
        Me._GB_BaseWeekday.TabStop = False
        Me._GB_BaseWeekday.Text = "平日"
        '
        '_RB_BaseWeekday_Task_Sat
        '
        Me._RB_BaseWeekday_Task_Sat.AutoSize = True
        Me._RB_BaseWeekday_Task_Sat.Location = New System.Drawing.Point(185, 47)
        Me._RB_BaseWeekday_Task_Sat.Name = "_RB_BaseWeekday_Task_Sat"
        Me._RB_BaseWeekday_Task_Sat.Size = New System.Drawing.Size(14, 13)
        Me._RB_BaseWeekday_Task_Sat.TabIndex = 17
        Me._RB_BaseWeekday_Task_Sat.UseVisualStyleBackColor = True
        '
        '_RB_BaseWeekday_Task_Fri
        '
        Me._RB_BaseWeekday_Task_Fri.AutoSize = True
        Me._RB_BaseWeekday_Task_Fri.Location = New System.Drawing.Point(165, 47)
        Me._RB_BaseWeekday_Task_Fri.Name = "_RB_BaseWeekday_Task_Fri"
        Me._RB_BaseWeekday_Task_Fri.Size = New System.Drawing.Size(14, 13)
        Me._RB_BaseWeekday_Task_Fri.TabIndex = 16
        Me._RB_BaseWeekday_Task_Fri.UseVisualStyleBackColor = True
        '
        '_RB_BaseWeekday_Task_Thu
        '
        Me._RB_BaseWeekday_Task_Thu.AutoSize = True
        Me._RB_BaseWeekday_Task_Thu.Location = New System.Drawing.Point(145, 47)
        Me._RB_BaseWeekday_Task_Thu.Name = "_RB_BaseWeekday_Task_Thu"
        Me._RB_BaseWeekday_Task_Thu.Size = New System.Drawing.Size(14, 13)
        Me._RB_BaseWeekday_Task_Thu.TabIndex = 15
        Me._RB_BaseWeekday_Task_Thu.UseVisualStyleBackColor = True
        '
        '_RB_BaseWeekday_Task_Wed
        '
        Me._RB_BaseWeekday_Task_Wed.AutoSize = True
        Me._RB_BaseWeekday_Task_Wed.Location = New System.Drawing.Point(125, 47)
        Me._RB_BaseWeekday_Task_Wed.Name = "_RB_BaseWeekday_Task_Wed"
        Me._RB_BaseWeekday_Task_Wed.Size = New System.Drawing.Size(14, 13)
        Me._RB_BaseWeekday_Task_Wed.TabIndex = 14
        Me._RB_BaseWeekday_Task_Wed.UseVisualStyleBackColor = True
        '
        '_RB_BaseWeekday_Task_Tue
        '
        Me._RB_BaseWeekday_Task_Tue.AutoSize = True
        Me._RB_BaseWeekday_Task_Tue.Location = New System.Drawing.Point(105, 47)
        Me._RB_BaseWeekday_Task_Tue.Name = "_RB_BaseWeekday_Task_Tue"
        Me._RB_BaseWeekday_Task_Tue.Size = New System.Drawing.Size(14, 13)
        Me._RB_BaseWeekday_Task_Tue.TabIndex = 13
        Me._RB_BaseWeekday_Task_Tue.UseVisualStyleBackColor = True
        '
        '_RB_BaseWeekday_Task_Mon
        '
        Me._RB_BaseWeekday_Task_Mon.AutoSize = True
        Me._RB_BaseWeekday_Task_Mon.Location = New System.Drawing.Point(85, 47)
        Me._RB_BaseWeekday_Task_Mon.Name = "_RB_BaseWeekday_Task_Mon"
        Me._RB_BaseWeekday_Task_Mon.Size = New System.Drawing.Size(14, 13)
        Me._RB_BaseWeekday_Task_Mon.TabIndex = 12
        Me._RB_BaseWeekday_Task_Mon.UseVisualStyleBackColor = True
        '
        '_RB_BaseWeekday_Task_Sun
        '
        Me._RB_BaseWeekday_Task_Sun.AutoSize = True
        Me._RB_BaseWeekday_Task_Sun.Checked = True
        Me._RB_BaseWeekday_Task_Sun.Location = New System.Drawing.Point(65, 47)
        Me._RB_BaseWeekday_Task_Sun.Name = "_RB_BaseWeekday_Task_Sun"
        Me._RB_BaseWeekday_Task_Sun.Size = New System.Drawing.Size(14, 13)
        Me._RB_BaseWeekday_Task_Sun.TabIndex = 11
        Me._RB_BaseWeekday_Task_Sun.TabStop = True
        Me._RB_BaseWeekday_Task_Sun.UseVisualStyleBackColor = True
        '
        '_L_10
        '
        Me._L_10.AutoSize = True
        Me._L_10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_10.ForeColor = System.Drawing.Color.Blue
        Me._L_10.Location = New System.Drawing.Point(60, 10)
        Me._L_10.Name = "_L_10"
        Me._L_10.Size = New System.Drawing.Size(142, 15)
        Me._L_10.TabIndex = 39
        Me._L_10.Text = "日 月 火 水 木 金 土"
        '
        '_L_11
        '
        Me._L_11.AutoSize = True
        Me._L_11.Location = New System.Drawing.Point(6, 46)
        Me._L_11.Name = "_L_11"
        Me._L_11.Size = New System.Drawing.Size(51, 12)
        Me._L_11.TabIndex = 77
        Me._L_11.Text = "週の開始"
        '
        '_GB_Cal
        '
        Me._GB_Cal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GB_Cal.Controls.Add(Me._UD_Cal_Opa)
        Me._GB_Cal.Controls.Add(Me._ChkB_RqJPHdr)
        Me._GB_Cal.Controls.Add(Me._ChkB_SunD_Start)
        Me._GB_Cal.Controls.Add(Me._L_4_10)
        Me._GB_Cal.Controls.Add(Me._L_4_11)
        Me._GB_Cal.ForeColor = System.Drawing.Color.Green
        Me._GB_Cal.Location = New System.Drawing.Point(4, 121)
        Me._GB_Cal.Name = "_GB_Cal"
        Me._GB_Cal.Size = New System.Drawing.Size(348, 39)
        Me._GB_Cal.TabIndex = 66
        Me._GB_Cal.TabStop = False
        Me._GB_Cal.Text = "カレンダー"
        Me._TT.SetToolTip(Me._GB_Cal, "カレンダーの設定")
        '
        '_UD_Cal_Opa
        '
        Me._UD_Cal_Opa.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Cal_Opa.AllowKeyInput = False
        Me._UD_Cal_Opa.AutoIncrement = True
        Me._UD_Cal_Opa.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Cal_Opa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Cal_Opa.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.posStart
        Me._UD_Cal_Opa.DecimalPlaces = 0
        Me._UD_Cal_Opa.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_Cal_Opa.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Cal_Opa.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Cal_Opa.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Cal_Opa.InputType = OzUD.OzUD.EnumInputType.dat_Int
        Me._UD_Cal_Opa.InsertMode = False
        Me._UD_Cal_Opa.IntDate = 0
        Me._UD_Cal_Opa.IntTime = 0
        Me._UD_Cal_Opa.Location = New System.Drawing.Point(191, 9)
        Me._UD_Cal_Opa.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Cal_Opa.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me._UD_Cal_Opa.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Cal_Opa.Name = "_UD_Cal_Opa"
        Me._UD_Cal_Opa.PaddingZeroLength = 0
        Me._UD_Cal_Opa.Preset = New Decimal(New Integer() {20, 0, 0, 0})
        Me._UD_Cal_Opa.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_Cal_Opa.Size = New System.Drawing.Size(69, 24)
        Me._UD_Cal_Opa.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Cal_Opa.TabIndex = 8
        Me._UD_Cal_Opa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_Cal_Opa.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_Cal_Opa, "背景色の透明度")
        Me._UD_Cal_Opa.Value = New Decimal(New Integer() {70, 0, 0, 0})
        Me._UD_Cal_Opa.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.valNO
        '
        '_L_4_10
        '
        Me._L_4_10.AutoSize = True
        Me._L_4_10.Location = New System.Drawing.Point(150, 15)
        Me._L_4_10.Name = "_L_4_10"
        Me._L_4_10.Size = New System.Drawing.Size(41, 12)
        Me._L_4_10.TabIndex = 3
        Me._L_4_10.Text = "透明度"
        '
        '_L_4_11
        '
        Me._L_4_11.AutoSize = True
        Me._L_4_11.Location = New System.Drawing.Point(260, 16)
        Me._L_4_11.Name = "_L_4_11"
        Me._L_4_11.Size = New System.Drawing.Size(77, 12)
        Me._L_4_11.TabIndex = 9
        Me._L_4_11.Text = "(100で不透明)"
        '
        '_GB_Col
        '
        Me._GB_Col.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._GB_Col.Controls.Add(Me._B_Col_Border)
        Me._GB_Col.Controls.Add(Me._B_Col_Center)
        Me._GB_Col.Controls.Add(Me._B_Col_Date)
        Me._GB_Col.Controls.Add(Me._B_Col_Long)
        Me._GB_Col.Controls.Add(Me._B_Col_Mark1)
        Me._GB_Col.Controls.Add(Me._B_Col_Mark12)
        Me._GB_Col.Controls.Add(Me._B_Col_Mark3)
        Me._GB_Col.Controls.Add(Me._B_Col_Mark6)
        Me._GB_Col.Controls.Add(Me._B_Col_Sec)
        Me._GB_Col.Controls.Add(Me._B_Col_Shadow)
        Me._GB_Col.Controls.Add(Me._B_Col_Short)
        Me._GB_Col.Controls.Add(Me._B_Col_Time)
        Me._GB_Col.Controls.Add(Me._B_Col_Weather)
        Me._GB_Col.Controls.Add(Me._CbBx_Font_Date)
        Me._GB_Col.Controls.Add(Me._CbBx_Font_Time)
        Me._GB_Col.Controls.Add(Me._UD_Size_Date)
        Me._GB_Col.Controls.Add(Me._UD_Size_Time)
        Me._GB_Col.Controls.Add(Me._GB_Style_Date)
        Me._GB_Col.Controls.Add(Me._GB_Style_Time)
        Me._GB_Col.Controls.Add(Me._L_4_03)
        Me._GB_Col.Controls.Add(Me._L_4_01)
        Me._GB_Col.Controls.Add(Me._L_4_02)
        Me._GB_Col.Location = New System.Drawing.Point(6, 3)
        Me._GB_Col.Name = "_GB_Col"
        Me._GB_Col.Size = New System.Drawing.Size(497, 192)
        Me._GB_Col.TabIndex = 0
        Me._GB_Col.TabStop = False
        Me._GB_Col.Text = "色/フォント"
        Me._TT.SetToolTip(Me._GB_Col, "色とフォントの設定")
        '
        '_UD_Size_Date
        '
        Me._UD_Size_Date.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Size_Date.AllowKeyInput = False
        Me._UD_Size_Date.AutoIncrement = True
        Me._UD_Size_Date.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Size_Date.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Size_Date.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.posStart
        Me._UD_Size_Date.DecimalPlaces = 0
        Me._UD_Size_Date.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_Size_Date.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Size_Date.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Size_Date.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Size_Date.InputType = OzUD.OzUD.EnumInputType.dat_Int
        Me._UD_Size_Date.InsertMode = False
        Me._UD_Size_Date.IntDate = 0
        Me._UD_Size_Date.IntTime = 0
        Me._UD_Size_Date.Location = New System.Drawing.Point(309, 126)
        Me._UD_Size_Date.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Size_Date.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me._UD_Size_Date.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me._UD_Size_Date.Name = "_UD_Size_Date"
        Me._UD_Size_Date.PaddingZeroLength = 0
        Me._UD_Size_Date.Preset = New Decimal(New Integer() {20, 0, 0, 0})
        Me._UD_Size_Date.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_Size_Date.Size = New System.Drawing.Size(69, 24)
        Me._UD_Size_Date.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Size_Date.TabIndex = 32
        Me._UD_Size_Date.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_Size_Date.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_Size_Date, "フォントサイズ")
        Me._UD_Size_Date.Value = New Decimal(New Integer() {200, 0, 0, 65536})
        Me._UD_Size_Date.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.valNO
        '
        '_UD_Size_Time
        '
        Me._UD_Size_Time.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Size_Time.AllowKeyInput = False
        Me._UD_Size_Time.AutoIncrement = True
        Me._UD_Size_Time.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Size_Time.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Size_Time.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.posStart
        Me._UD_Size_Time.DecimalPlaces = 0
        Me._UD_Size_Time.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_Size_Time.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Size_Time.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Size_Time.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Size_Time.InputType = OzUD.OzUD.EnumInputType.dat_Int
        Me._UD_Size_Time.InsertMode = False
        Me._UD_Size_Time.IntDate = 0
        Me._UD_Size_Time.IntTime = 0
        Me._UD_Size_Time.Location = New System.Drawing.Point(309, 158)
        Me._UD_Size_Time.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Size_Time.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me._UD_Size_Time.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me._UD_Size_Time.Name = "_UD_Size_Time"
        Me._UD_Size_Time.PaddingZeroLength = 0
        Me._UD_Size_Time.Preset = New Decimal(New Integer() {20, 0, 0, 0})
        Me._UD_Size_Time.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_Size_Time.Size = New System.Drawing.Size(69, 24)
        Me._UD_Size_Time.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Size_Time.TabIndex = 31
        Me._UD_Size_Time.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_Size_Time.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_Size_Time, "フォントサイズ")
        Me._UD_Size_Time.Value = New Decimal(New Integer() {200, 0, 0, 65536})
        Me._UD_Size_Time.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.valNO
        '
        '_GB_Style_Date
        '
        Me._GB_Style_Date.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._GB_Style_Date.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GB_Style_Date.Controls.Add(Me._ChkB_Bold_Date)
        Me._GB_Style_Date.Controls.Add(Me._ChkB_Ita_Date)
        Me._GB_Style_Date.ForeColor = System.Drawing.Color.Blue
        Me._GB_Style_Date.Location = New System.Drawing.Point(383, 121)
        Me._GB_Style_Date.Name = "_GB_Style_Date"
        Me._GB_Style_Date.Size = New System.Drawing.Size(110, 35)
        Me._GB_Style_Date.TabIndex = 22
        Me._GB_Style_Date.TabStop = False
        Me._GB_Style_Date.Tag = ""
        Me._TT.SetToolTip(Me._GB_Style_Date, "文字スタイル")
        '
        '_GB_Style_Time
        '
        Me._GB_Style_Time.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._GB_Style_Time.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GB_Style_Time.Controls.Add(Me._ChkB_Bold_Time)
        Me._GB_Style_Time.Controls.Add(Me._ChkB_Ita_Time)
        Me._GB_Style_Time.ForeColor = System.Drawing.Color.Blue
        Me._GB_Style_Time.Location = New System.Drawing.Point(383, 153)
        Me._GB_Style_Time.Name = "_GB_Style_Time"
        Me._GB_Style_Time.Size = New System.Drawing.Size(110, 35)
        Me._GB_Style_Time.TabIndex = 32
        Me._GB_Style_Time.TabStop = False
        Me._GB_Style_Time.Tag = ""
        Me._TT.SetToolTip(Me._GB_Style_Time, "文字スタイル")
        '
        '_L_4_03
        '
        Me._L_4_03.AutoSize = True
        Me._L_4_03.ForeColor = System.Drawing.Color.Blue
        Me._L_4_03.Location = New System.Drawing.Point(326, 114)
        Me._L_4_03.Name = "_L_4_03"
        Me._L_4_03.Size = New System.Drawing.Size(34, 12)
        Me._L_4_03.TabIndex = 58
        Me._L_4_03.Text = "サイズ"
        '
        '_L_4_01
        '
        Me._L_4_01.AutoSize = True
        Me._L_4_01.ForeColor = System.Drawing.Color.Blue
        Me._L_4_01.Location = New System.Drawing.Point(6, 132)
        Me._L_4_01.Name = "_L_4_01"
        Me._L_4_01.Size = New System.Drawing.Size(29, 12)
        Me._L_4_01.TabIndex = 53
        Me._L_4_01.Text = "日付"
        '
        '_L_4_02
        '
        Me._L_4_02.AutoSize = True
        Me._L_4_02.ForeColor = System.Drawing.Color.Blue
        Me._L_4_02.Location = New System.Drawing.Point(6, 164)
        Me._L_4_02.Name = "_L_4_02"
        Me._L_4_02.Size = New System.Drawing.Size(29, 12)
        Me._L_4_02.TabIndex = 56
        Me._L_4_02.Text = "時刻"
        '
        '_GB_Date_Intv
        '
        Me._GB_Date_Intv.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_01_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_02_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_03_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_04_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_05_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_06_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_07_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_08_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_09_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_10_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_11_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_12_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_13_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_14_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_15_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_16_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_17_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_18_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_19_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_20_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_21_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_22_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_23_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_24_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_25_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_26_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_27_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_28_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_29_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_30_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_31_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_Y_1_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_Y_2_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_Y_3_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_Y_4_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_Y_5_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_Y_6_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._ChkB_Y_7_Intv)
        Me._GB_Date_Intv.Controls.Add(Me._L_2_07)
        Me._GB_Date_Intv.Location = New System.Drawing.Point(280, 5)
        Me._GB_Date_Intv.Name = "_GB_Date_Intv"
        Me._GB_Date_Intv.Size = New System.Drawing.Size(211, 208)
        Me._GB_Date_Intv.TabIndex = 37
        Me._GB_Date_Intv.TabStop = False
        '
        '_L_2_07
        '
        Me._L_2_07.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_2_07.ForeColor = System.Drawing.Color.Blue
        Me._L_2_07.Location = New System.Drawing.Point(156, 33)
        Me._L_2_07.Name = "_L_2_07"
        Me._L_2_07.Size = New System.Drawing.Size(24, 115)
        Me._L_2_07.TabIndex = 38
        Me._L_2_07.Text = "日月火水木金土"
        '
        '_GB_Date_Lim_Intv
        '
        Me._GB_Date_Lim_Intv.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._GB_Date_Lim_Intv.Controls.Add(Me._ChkB_Enable_Day_Intv)
        Me._GB_Date_Lim_Intv.Controls.Add(Me._ChkB_Enable_DoW_Intv)
        Me._GB_Date_Lim_Intv.Controls.Add(Me._ChkB_Holiday_Intv)
        Me._GB_Date_Lim_Intv.Controls.Add(Me._ChkB_LastDay_Intv)
        Me._GB_Date_Lim_Intv.Controls.Add(Me._ChkB_Weekday_Intv)
        Me._GB_Date_Lim_Intv.Location = New System.Drawing.Point(7, 129)
        Me._GB_Date_Lim_Intv.Name = "_GB_Date_Lim_Intv"
        Me._GB_Date_Lim_Intv.Size = New System.Drawing.Size(172, 50)
        Me._GB_Date_Lim_Intv.TabIndex = 36
        Me._GB_Date_Lim_Intv.TabStop = False
        '
        '_GB_Date_Lim_Task
        '
        Me._GB_Date_Lim_Task.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._GB_Date_Lim_Task.Controls.Add(Me._ChkB_Enable_Day_Task)
        Me._GB_Date_Lim_Task.Controls.Add(Me._ChkB_Enable_DoW_Task)
        Me._GB_Date_Lim_Task.Controls.Add(Me._ChkB_Holiday_Task)
        Me._GB_Date_Lim_Task.Controls.Add(Me._ChkB_LastDay_Task)
        Me._GB_Date_Lim_Task.Controls.Add(Me._ChkB_Weekday_Task)
        Me._GB_Date_Lim_Task.Location = New System.Drawing.Point(5, 94)
        Me._GB_Date_Lim_Task.Name = "_GB_Date_Lim_Task"
        Me._GB_Date_Lim_Task.Size = New System.Drawing.Size(172, 50)
        Me._GB_Date_Lim_Task.TabIndex = 5
        Me._GB_Date_Lim_Task.TabStop = False
        '
        '_GB_Date_Task
        '
        Me._GB_Date_Task.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._GB_Date_Task.Controls.Add(Me._ChkB_01_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_02_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_03_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_04_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_05_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_06_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_07_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_08_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_09_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_10_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_11_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_12_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_13_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_14_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_15_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_16_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_17_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_18_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_19_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_20_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_21_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_22_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_23_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_24_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_25_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_26_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_27_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_28_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_29_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_30_Task)
        Me._GB_Date_Task.Controls.Add(Me._ChkB_31_Task)
        Me._GB_Date_Task.Controls.Add(Me._P_Week_Task)
        Me._GB_Date_Task.Location = New System.Drawing.Point(229, 5)
        Me._GB_Date_Task.Name = "_GB_Date_Task"
        Me._GB_Date_Task.Size = New System.Drawing.Size(250, 208)
        Me._GB_Date_Task.TabIndex = 6
        Me._GB_Date_Task.TabStop = False
        '
        '_P_Week_Task
        '
        Me._P_Week_Task.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._P_Week_Task.Controls.Add(Me._ChkB_W1)
        Me._P_Week_Task.Controls.Add(Me._ChkB_W2)
        Me._P_Week_Task.Controls.Add(Me._ChkB_W3)
        Me._P_Week_Task.Controls.Add(Me._ChkB_W4)
        Me._P_Week_Task.Controls.Add(Me._ChkB_W5)
        Me._P_Week_Task.Controls.Add(Me._ChkB_Y_1_Task)
        Me._P_Week_Task.Controls.Add(Me._ChkB_Y_2_Task)
        Me._P_Week_Task.Controls.Add(Me._ChkB_Y_3_Task)
        Me._P_Week_Task.Controls.Add(Me._ChkB_Y_4_Task)
        Me._P_Week_Task.Controls.Add(Me._ChkB_Y_5_Task)
        Me._P_Week_Task.Controls.Add(Me._ChkB_Y_6_Task)
        Me._P_Week_Task.Controls.Add(Me._ChkB_Y_7_Task)
        Me._P_Week_Task.Controls.Add(Me._L_1_02)
        Me._P_Week_Task.Location = New System.Drawing.Point(155, 25)
        Me._P_Week_Task.Name = "_P_Week_Task"
        Me._P_Week_Task.Size = New System.Drawing.Size(89, 173)
        Me._P_Week_Task.TabIndex = 32
        '
        '_L_1_02
        '
        Me._L_1_02.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_1_02.ForeColor = System.Drawing.Color.Blue
        Me._L_1_02.Location = New System.Drawing.Point(3, 3)
        Me._L_1_02.Name = "_L_1_02"
        Me._L_1_02.Size = New System.Drawing.Size(24, 115)
        Me._L_1_02.TabIndex = 38
        Me._L_1_02.Text = "日月火水木金土"
        '
        '_GB_Gen
        '
        Me._GB_Gen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._GB_Gen.Controls.Add(Me._ChkB_GenJ)
        Me._GB_Gen.Controls.Add(Me._ChkB_Gen)
        Me._GB_Gen.Location = New System.Drawing.Point(9, 219)
        Me._GB_Gen.Name = "_GB_Gen"
        Me._GB_Gen.Size = New System.Drawing.Size(110, 37)
        Me._GB_Gen.TabIndex = 12
        Me._GB_Gen.TabStop = False
        Me._GB_Gen.Text = "和暦年"
        '
        '_GB_GrgY
        '
        Me._GB_GrgY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._GB_GrgY.Controls.Add(Me._ChkB_Y4)
        Me._GB_GrgY.Controls.Add(Me._ChkB_Y2)
        Me._GB_GrgY.Location = New System.Drawing.Point(9, 258)
        Me._GB_GrgY.Name = "_GB_GrgY"
        Me._GB_GrgY.Size = New System.Drawing.Size(110, 37)
        Me._GB_GrgY.TabIndex = 13
        Me._GB_GrgY.TabStop = False
        Me._GB_GrgY.Text = "西暦年"
        '
        '_GB_Hatch
        '
        Me._GB_Hatch.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._GB_Hatch.Controls.Add(Me._B_Col_Hatch_A_In)
        Me._GB_Hatch.Controls.Add(Me._B_Col_Hatch_A_Out)
        Me._GB_Hatch.Controls.Add(Me._B_Col_Hatch_D_Btm)
        Me._GB_Hatch.Controls.Add(Me._B_Col_Hatch_D_Top)
        Me._GB_Hatch.Controls.Add(Me._CbBx_Hatch)
        Me._GB_Hatch.Controls.Add(Me._ChkB_GradHatch_A)
        Me._GB_Hatch.Controls.Add(Me._ChkB_GradHatch_D)
        Me._GB_Hatch.Controls.Add(Me._ChkB_Hatch_A)
        Me._GB_Hatch.Controls.Add(Me._ChkB_Hatch_D)
        Me._GB_Hatch.Controls.Add(Me._ChkB_Hatch)
        Me._GB_Hatch.Controls.Add(Me._ChkB_REdge)
        Me._GB_Hatch.Controls.Add(Me._P_Hatch)
        Me._GB_Hatch.Location = New System.Drawing.Point(231, 241)
        Me._GB_Hatch.Name = "_GB_Hatch"
        Me._GB_Hatch.Size = New System.Drawing.Size(270, 114)
        Me._GB_Hatch.TabIndex = 40
        Me._GB_Hatch.TabStop = False
        Me._GB_Hatch.Text = "背景"
        '
        '_P_Hatch
        '
        Me._P_Hatch.BackColor = System.Drawing.Color.White
        Me._P_Hatch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._P_Hatch.Location = New System.Drawing.Point(142, 36)
        Me._P_Hatch.Name = "_P_Hatch"
        Me._P_Hatch.Size = New System.Drawing.Size(117, 50)
        Me._P_Hatch.TabIndex = 11
        '
        '_GB_Intv
        '
        Me._GB_Intv.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._GB_Intv.Controls.Add(Me._B_Del_Intv)
        Me._GB_Intv.Controls.Add(Me._B_Upd_Intv)
        Me._GB_Intv.Controls.Add(Me._CbBx_Intv_Set)
        Me._GB_Intv.Controls.Add(Me._ChkB_Enable_Intv)
        Me._GB_Intv.Controls.Add(Me._ChkB_Mute)
        Me._GB_Intv.Controls.Add(Me._TB_Title_Intv)
        Me._GB_Intv.Controls.Add(Me._UD_ET_Intv)
        Me._GB_Intv.Controls.Add(Me._UD_Intv)
        Me._GB_Intv.Controls.Add(Me._UD_ST_Intv)
        Me._GB_Intv.Controls.Add(Me._GB_Date_Intv)
        Me._GB_Intv.Controls.Add(Me._GB_Date_Lim_Intv)
        Me._GB_Intv.Controls.Add(Me._L_2_08)
        Me._GB_Intv.Controls.Add(Me._L_2_05)
        Me._GB_Intv.Location = New System.Drawing.Point(8, 119)
        Me._GB_Intv.Name = "_GB_Intv"
        Me._GB_Intv.Size = New System.Drawing.Size(495, 218)
        Me._GB_Intv.TabIndex = 8
        Me._GB_Intv.TabStop = False
        Me._GB_Intv.Text = "インターバル設定"
        Me._TT.SetToolTip(Me._GB_Intv, "時報インターバルの設定")
        '
        '_TB_Title_Intv
        '
        Me._TB_Title_Intv.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_Title_Intv.ImeMode = System.Windows.Forms.ImeMode.On
        Me._TB_Title_Intv.Location = New System.Drawing.Point(10, 39)
        Me._TB_Title_Intv.Name = "_TB_Title_Intv"
        Me._TB_Title_Intv.Size = New System.Drawing.Size(264, 23)
        Me._TB_Title_Intv.TabIndex = 75
        Me._TT.SetToolTip(Me._TB_Title_Intv, "タイトル")
        '
        '_UD_ET_Intv
        '
        Me._UD_ET_Intv.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_ET_Intv.AllowKeyInput = False
        Me._UD_ET_Intv.AutoIncrement = True
        Me._UD_ET_Intv.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_ET_Intv.BackColor = System.Drawing.SystemColors.Window
        Me._UD_ET_Intv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_ET_Intv.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.posStart
        Me._UD_ET_Intv.DecimalPlaces = 0
        Me._UD_ET_Intv.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._UD_ET_Intv.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_ET_Intv.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_ET_Intv.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_ET_Intv.InputType = OzUD.OzUD.EnumInputType.dat_Time
        Me._UD_ET_Intv.InsertMode = False
        Me._UD_ET_Intv.IntDate = 0
        Me._UD_ET_Intv.IntTime = 1
        Me._UD_ET_Intv.Location = New System.Drawing.Point(109, 82)
        Me._UD_ET_Intv.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_ET_Intv.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me._UD_ET_Intv.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_ET_Intv.Name = "_UD_ET_Intv"
        Me._UD_ET_Intv.PaddingZeroLength = 0
        Me._UD_ET_Intv.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_ET_Intv.SelectionColor = System.Drawing.Color.Blue
        Me._UD_ET_Intv.Size = New System.Drawing.Size(88, 23)
        Me._UD_ET_Intv.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_ET_Intv.TabIndex = 4
        Me._UD_ET_Intv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_ET_Intv.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_ET_Intv, "時間帯終了")
        Me._UD_ET_Intv.Value = New Decimal(New Integer() {1, 0, 0, 393216})
        Me._UD_ET_Intv.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.valNO
        '
        '_UD_Intv
        '
        Me._UD_Intv.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Intv.AllowKeyInput = False
        Me._UD_Intv.AutoIncrement = True
        Me._UD_Intv.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_Intv.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Intv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Intv.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.posStart
        Me._UD_Intv.DecimalPlaces = 0
        Me._UD_Intv.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_Intv.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Intv.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Intv.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Intv.InputType = OzUD.OzUD.EnumInputType.dat_Int
        Me._UD_Intv.InsertMode = False
        Me._UD_Intv.IntDate = 0
        Me._UD_Intv.IntTime = 0
        Me._UD_Intv.Location = New System.Drawing.Point(134, 109)
        Me._UD_Intv.Margin = New System.Windows.Forms.Padding(0)
    End Sub

End Class
