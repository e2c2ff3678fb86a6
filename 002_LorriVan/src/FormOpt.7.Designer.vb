Partial Class FormOpt
    Inherits System.Windows.Forms.Form

    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()

        Me._UD_ModH.Minimum = New Decimal(New Integer() {200, 0, 0, -2147483648})
        Me._UD_ModH.Name = "_UD_ModH"
        Me._UD_ModH.PaddingZeroLength = 0
        Me._UD_ModH.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_ModH.SelectionColor = System.Drawing.Color.Blue
        Me._UD_ModH.Size = New System.Drawing.Size(48, 21)
        Me._UD_ModH.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_ModH.TabIndex = 1
        Me._UD_ModH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_ModH.ThousandsSeparator = False
        Me._UD_ModH.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_ModH.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.VE_EntireString
        '
        '_UD_ModV
        '
        Me._UD_ModV.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_ModV.AllowKeyInput = False
        Me._UD_ModV.AutoIncrement = True
        Me._UD_ModV.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_ModV.BackColor = System.Drawing.SystemColors.Window
        Me._UD_ModV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_ModV.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.CPE_None
        Me._UD_ModV.DecimalPlaces = 0
        Me._UD_ModV.Enabled = False
        Me._UD_ModV.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_ModV.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_ModV.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_ModV.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_ModV.InputType = OzUD.OzUD.EnumInputType.TimeED
        Me._UD_ModV.InsertMode = False
        Me._UD_ModV.IntDate = 0
        Me._UD_ModV.IntTime = 0
        Me._UD_ModV.Location = New System.Drawing.Point(211, 15)
        Me._UD_ModV.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_ModV.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me._UD_ModV.Minimum = New Decimal(New Integer() {200, 0, 0, -2147483648})
        Me._UD_ModV.Name = "_UD_ModV"
        Me._UD_ModV.PaddingZeroLength = 0
        Me._UD_ModV.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_ModV.SelectionColor = System.Drawing.Color.Blue
        Me._UD_ModV.Size = New System.Drawing.Size(48, 21)
        Me._UD_ModV.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_ModV.TabIndex = 2
        Me._UD_ModV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_ModV.ThousandsSeparator = False
        Me._UD_ModV.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_ModV.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.VE_EntireString
        '
        '_L_4_07
        '
        Me._L_4_07.AutoSize = True
        Me._L_4_07.Location = New System.Drawing.Point(113, 39)
        Me._L_4_07.Name = "_L_4_07"
        Me._L_4_07.Size = New System.Drawing.Size(149, 12)
        Me._L_4_07.TabIndex = 10
        Me._L_4_07.Text = "(左上がマイナス､右下がプラス)"
        '
        '_L_4_05
        '
        Me._L_4_05.AutoSize = True
        Me._L_4_05.Location = New System.Drawing.Point(105, 19)
        Me._L_4_05.Name = "_L_4_05"
        Me._L_4_05.Size = New System.Drawing.Size(29, 12)
        Me._L_4_05.TabIndex = 7
        Me._L_4_05.Text = "左右"
        '
        '_L_4_06
        '
        Me._L_4_06.AutoSize = True
        Me._L_4_06.Location = New System.Drawing.Point(182, 19)
        Me._L_4_06.Name = "_L_4_06"
        Me._L_4_06.Size = New System.Drawing.Size(29, 12)
        Me._L_4_06.TabIndex = 9
        Me._L_4_06.Text = "上下"
        '
        '_GB_Scd
        '
        Me._GB_Scd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._GB_Scd.Controls.Add(Me._B_Scd_Place)
        Me._GB_Scd.Controls.Add(Me._TB_Scd_Place)
        Me._GB_Scd.Controls.Add(Me._UD_TomScd)
        Me._GB_Scd.Controls.Add(Me._L_5_11)
        Me._GB_Scd.Controls.Add(Me._ChkB_Scd)
        Me._GB_Scd.Controls.Add(Me._ChkB_Reload)
        Me._GB_Scd.Location = New System.Drawing.Point(9, 1)
        Me._GB_Scd.Name = "_GB_Scd"
        Me._GB_Scd.Size = New System.Drawing.Size(494, 55)
        Me._GB_Scd.TabIndex = 1
        Me._GB_Scd.TabStop = False
        Me._GB_Scd.Text = "予定"
        '
        '_TB_Scd_Place
        '
        Me._TB_Scd_Place.AllowDrop = True
        Me._TB_Scd_Place.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._TB_Scd_Place.BackColor = System.Drawing.Color.White
        Me._TB_Scd_Place.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._TB_Scd_Place.Enabled = False
        Me._TB_Scd_Place.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_Scd_Place.Location = New System.Drawing.Point(82, 7)
        Me._TB_Scd_Place.Multiline = True
        Me._TB_Scd_Place.Name = "_TB_Scd_Place"
        Me._TB_Scd_Place.ReadOnly = True
        Me._TB_Scd_Place.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me._TB_Scd_Place.Size = New System.Drawing.Size(317, 41)
        Me._TB_Scd_Place.TabIndex = 3
        Me._TB_Scd_Place.Text = " "
        Me._TB_Scd_Place.WordWrap = False
        '
        '_UD_TomScd
        '
        Me._UD_TomScd.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_TomScd.AllowKeyInput = False
        Me._UD_TomScd.AutoIncrement = True
        Me._UD_TomScd.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_TomScd.BackColor = System.Drawing.SystemColors.Window
        Me._UD_TomScd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_TomScd.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.CPE_None
        Me._UD_TomScd.DecimalPlaces = 0
        Me._UD_TomScd.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_TomScd.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_TomScd.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_TomScd.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_TomScd.InputType = OzUD.OzUD.EnumInputType.ONLY_TOM_LIST
        Me._UD_TomScd.InsertMode = False
        Me._UD_TomScd.IntDate = 0
        Me._UD_TomScd.IntTime = 1
        Me._UD_TomScd.Location = New System.Drawing.Point(406, 31)
        Me._UD_TomScd.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_TomScd.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me._UD_TomScd.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_TomScd.Name = "_UD_TomScd"
        Me._UD_TomScd.PaddingZeroLength = 0
        Me._UD_TomScd.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_TomScd.SelectionColor = System.Drawing.Color.Blue
        Me._UD_TomScd.Size = New System.Drawing.Size(86, 21)
        Me._UD_TomScd.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_TomScd.TabIndex = 5
        Me._UD_TomScd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_TomScd.ThousandsSeparator = False
        Me._UD_TomScd.Value = New Decimal(New Integer() {1, 0, 0, 393216})
        Me._UD_TomScd.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.VE_EntireString
        '
        '_L_5_11
        '
        Me._L_5_11.AutoSize = True
        Me._L_5_11.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_5_11.ForeColor = System.Drawing.Color.Black
        Me._L_5_11.Location = New System.Drawing.Point(455, 9)
        Me._L_5_11.Name = "_L_5_11"
        Me._L_5_11.Size = New System.Drawing.Size(36, 22)
        Me._L_5_11.TabIndex = 51
        Me._L_5_11.Text = "明日の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 予定"
        Me._TT.SetToolTip(Me._L_5_11, "明日の予定を読む時刻")
        '
        '_GB_Spot
        '
        Me._GB_Spot.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GB_Spot.Controls.Add(Me._UD_Spot_Size)
        Me._GB_Spot.Controls.Add(Me._ChkB_Spot)
        Me._GB_Spot.Controls.Add(Me._L_5_01)
        Me._GB_Spot.Controls.Add(Me._L_5_02)
        Me._GB_Spot.Controls.Add(Me._RB_Dis_Spot)
        Me._GB_Spot.Controls.Add(Me._RB_Near_Trans)
        Me._GB_Spot.Controls.Add(Me._ChkB_OvrCnt)
        Me._GB_Spot.Location = New System.Drawing.Point(9, 60)
        Me._GB_Spot.Name = "_GB_Spot"
        Me._GB_Spot.Size = New System.Drawing.Size(494, 40)
        Me._GB_Spot.TabIndex = 2
        Me._GB_Spot.TabStop = False
        Me._GB_Spot.Text = "スポット"
        Me._TT.SetToolTip(Me._GB_Spot, "スポットの設定")
        '
        '_UD_Spot_Size
        '
        Me._UD_Spot_Size.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Spot_Size.AllowKeyInput = False
        Me._UD_Spot_Size.AutoIncrement = True
        Me._UD_Spot_Size.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_Spot_Size.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Spot_Size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Spot_Size.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.CPE_None
        Me._UD_Spot_Size.DecimalPlaces = 0
        Me._UD_Spot_Size.Enabled = False
        Me._UD_Spot_Size.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_Spot_Size.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Spot_Size.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Spot_Size.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Spot_Size.InputType = OzUD.OzUD.EnumInputType.TimeED
        Me._UD_Spot_Size.InsertMode = False
        Me._UD_Spot_Size.IntDate = 0
        Me._UD_Spot_Size.IntTime = 0
        Me._UD_Spot_Size.Location = New System.Drawing.Point(124, 12)
        Me._UD_Spot_Size.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Spot_Size.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me._UD_Spot_Size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Spot_Size.Name = "_UD_Spot_Size"
        Me._UD_Spot_Size.PaddingZeroLength = 0
        Me._UD_Spot_Size.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Spot_Size.SelectionColor = System.Drawing.Color.Blue
        Me._UD_Spot_Size.Size = New System.Drawing.Size(63, 21)
        Me._UD_Spot_Size.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Spot_Size.TabIndex = 2
        Me._UD_Spot_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_Spot_Size.ThousandsSeparator = False
        Me._UD_Spot_Size.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me._UD_Spot_Size.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.VE_EntireString
        '
        '_L_5_01
        '
        Me._L_5_01.AutoSize = True
        Me._L_5_01.ForeColor = System.Drawing.Color.Black
        Me._L_5_01.Location = New System.Drawing.Point(90, 16)
        Me._L_5_01.Name = "_L_5_01"
        Me._L_5_01.Size = New System.Drawing.Size(34, 12)
        Me._L_5_01.TabIndex = 47
        Me._L_5_01.Text = "サイズ"
        '
        '_L_5_02
        '
        Me._L_5_02.AutoSize = True
        Me._L_5_02.ForeColor = System.Drawing.Color.Black
        Me._L_5_02.Location = New System.Drawing.Point(189, 16)
        Me._L_5_02.Name = "_L_5_02"
        Me._L_5_02.Size = New System.Drawing.Size(42, 12)
        Me._L_5_02.TabIndex = 51
        Me._L_5_02.Text = "ピクセル"
        '
        '_RB_Dis_Spot
        '
        Me._RB_Dis_Spot.AutoSize = True
        Me._RB_Dis_Spot.Enabled = False
        Me._RB_Dis_Spot.Location = New System.Drawing.Point(298, 14)
        Me._RB_Dis_Spot.Name = "_RB_Dis_Spot"
        Me._RB_Dis_Spot.Size = New System.Drawing.Size(105, 16)
        Me._RB_Dis_Spot.TabIndex = 4
        Me._RB_Dis_Spot.Text = "スポット一時解除"
        Me._TT.SetToolTip(Me._RB_Dis_Spot, "マウスホバー時動作")
        Me._RB_Dis_Spot.UseVisualStyleBackColor = True
        '
        '_RB_Near_Trans
        '
        Me._RB_Near_Trans.AutoSize = True
        Me._RB_Near_Trans.Checked = True
        Me._RB_Near_Trans.Enabled = False
        Me._RB_Near_Trans.Location = New System.Drawing.Point(231, 14)
        Me._RB_Near_Trans.Name = "_RB_Near_Trans"
        Me._RB_Near_Trans.Size = New System.Drawing.Size(67, 16)
        Me._RB_Near_Trans.TabIndex = 3
        Me._RB_Near_Trans.TabStop = True
        Me._RB_Near_Trans.Text = "ほぼ透明"
        Me._TT.SetToolTip(Me._RB_Near_Trans, "マウスホバー時動作")
        Me._RB_Near_Trans.UseVisualStyleBackColor = True
        '
        '_GB_Style_Weather
        '
        Me._GB_Style_Weather.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._GB_Style_Weather.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GB_Style_Weather.Controls.Add(Me._ChkB_Bold_Weather)
        Me._GB_Style_Weather.Controls.Add(Me._ChkB_Ita_Weather)
        Me._GB_Style_Weather.Enabled = False
        Me._GB_Style_Weather.ForeColor = System.Drawing.Color.Blue
        Me._GB_Style_Weather.Location = New System.Drawing.Point(384, 31)
        Me._GB_Style_Weather.Name = "_GB_Style_Weather"
        Me._GB_Style_Weather.Size = New System.Drawing.Size(110, 35)
        Me._GB_Style_Weather.TabIndex = 4
        Me._GB_Style_Weather.TabStop = False
        Me._GB_Style_Weather.Tag = ""
        Me._TT.SetToolTip(Me._GB_Style_Weather, "文字スタイル")
        '
        '_GB_Task
        '
        Me._GB_Task.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._GB_Task.Controls.Add(Me._B_Del_Task)
        Me._GB_Task.Controls.Add(Me._B_Folder_Act_Task)
        Me._GB_Task.Controls.Add(Me._B_Upd_Task)
        Me._GB_Task.Controls.Add(Me._CbBx_Act_Task)
        Me._GB_Task.Controls.Add(Me._CbBx_Task_Set)
        Me._GB_Task.Controls.Add(Me._TB_Data_Task)
        Me._GB_Task.Controls.Add(Me._TB_Title_Task)
        Me._GB_Task.Controls.Add(Me._UD_ST_Task)
        Me._GB_Task.Controls.Add(Me._GB_BaseWeekday)
        Me._GB_Task.Controls.Add(Me._GB_Date_Lim_Task)
        Me._GB_Task.Controls.Add(Me._GB_Date_Task)
        Me._GB_Task.Controls.Add(Me._L_1_01)
        Me._GB_Task.Controls.Add(Me._L_Done)
        Me._GB_Task.Controls.Add(Me._ChkB_Enable_Task)
        Me._GB_Task.Location = New System.Drawing.Point(6, 8)
        Me._GB_Task.Margin = New System.Windows.Forms.Padding(0)
        Me._GB_Task.Name = "_GB_Task"
        Me._GB_Task.Padding = New System.Windows.Forms.Padding(0)
        Me._GB_Task.Size = New System.Drawing.Size(495, 281)
        Me._GB_Task.TabIndex = 1
        Me._GB_Task.TabStop = False
        Me._GB_Task.Text = "タスク"
        Me._TT.SetToolTip(Me._GB_Task, "タスクの設定")
        '
        '_TB_Data_Task
        '
        Me._TB_Data_Task.AcceptsReturn = True
        Me._TB_Data_Task.AcceptsTab = True
        Me._TB_Data_Task.AllowDrop = True
        Me._TB_Data_Task.BackColor = System.Drawing.Color.LightGray
        Me._TB_Data_Task.Enabled = False
        Me._TB_Data_Task.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_Data_Task.ImeMode = System.Windows.Forms.ImeMode.On
        Me._TB_Data_Task.Location = New System.Drawing.Point(6, 174)
        Me._TB_Data_Task.Multiline = True
        Me._TB_Data_Task.Name = "_TB_Data_Task"
        Me._TB_Data_Task.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._TB_Data_Task.Size = New System.Drawing.Size(215, 81)
        Me._TB_Data_Task.TabIndex = 9
        Me._TT.SetToolTip(Me._TB_Data_Task, "補助データ")
        Me._TB_Data_Task.WordWrap = False
        '
        '_TB_Title_Task
        '
        Me._TB_Title_Task.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_Title_Task.ImeMode = System.Windows.Forms.ImeMode.On
        Me._TB_Title_Task.Location = New System.Drawing.Point(6, 39)
        Me._TB_Title_Task.Name = "_TB_Title_Task"
        Me._TB_Title_Task.Size = New System.Drawing.Size(215, 23)
        Me._TB_Title_Task.TabIndex = 74
        Me._TT.SetToolTip(Me._TB_Title_Task, "設定タイトル")
        '
        '_UD_ST_Task
        '
        Me._UD_ST_Task.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_ST_Task.AllowKeyInput = False
        Me._UD_ST_Task.AutoIncrement = True
        Me._UD_ST_Task.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_ST_Task.BackColor = System.Drawing.SystemColors.Window
        Me._UD_ST_Task.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_ST_Task.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.CPE_None
        Me._UD_ST_Task.DecimalPlaces = 0
        Me._UD_ST_Task.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._UD_ST_Task.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_ST_Task.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_ST_Task.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_ST_Task.InputType = OzUD.OzUD.EnumInputType.ONLY_TOM_LIST
        Me._UD_ST_Task.InsertMode = False
        Me._UD_ST_Task.IntDate = 0
        Me._UD_ST_Task.IntTime = 1
        Me._UD_ST_Task.Location = New System.Drawing.Point(36, 68)
        Me._UD_ST_Task.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_ST_Task.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me._UD_ST_Task.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_ST_Task.Name = "_UD_ST_Task"
        Me._UD_ST_Task.PaddingZeroLength = 0
        Me._UD_ST_Task.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_ST_Task.SelectionColor = System.Drawing.Color.Blue
        Me._UD_ST_Task.Size = New System.Drawing.Size(90, 23)
        Me._UD_ST_Task.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_ST_Task.TabIndex = 3
        Me._UD_ST_Task.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_ST_Task.ThousandsSeparator = False
        Me._UD_ST_Task.Value = New Decimal(New Integer() {1, 0, 0, 393216})
        Me._UD_ST_Task.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.VE_EntireString
        '
        '_L_1_01
        '
        Me._L_1_01.AutoSize = True
        Me._L_1_01.Location = New System.Drawing.Point(7, 153)
        Me._L_1_01.Name = "_L_1_01"
        Me._L_1_01.Size = New System.Drawing.Size(29, 12)
        Me._L_1_01.TabIndex = 73
        Me._L_1_01.Text = "動作"
        '
        '_L_Done
        '
        Me._L_Done.AutoSize = True
        Me._L_Done.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._L_Done.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._L_Done.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_Done.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._L_Done.Location = New System.Drawing.Point(130, 72)
        Me._L_Done.Name = "_L_Done"
        Me._L_Done.Size = New System.Drawing.Size(64, 15)
        Me._L_Done.TabIndex = 79
        Me._L_Done.Text = "実行済み"
        Me._L_Done.Visible = False
        '
        '_GB_Weather
        '
        Me._GB_Weather.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._GB_Weather.Controls.Add(Me._CbBx_Font_Weather)
        Me._GB_Weather.Controls.Add(Me._TB_WeatherPlace)
        Me._GB_Weather.Controls.Add(Me._UD_OverTime)
        Me._GB_Weather.Controls.Add(Me._UD_Size_Weather)
        Me._GB_Weather.Controls.Add(Me._GB_Style_Weather)
        Me._GB_Weather.Controls.Add(Me._L_4_12)
        Me._GB_Weather.Controls.Add(Me._L_4_09)
        Me._GB_Weather.Controls.Add(Me._ChkB_ScdOver)
        Me._GB_Weather.Controls.Add(Me._ChkB_Weather_Next)
        Me._GB_Weather.Controls.Add(Me._ChkB_Weather)
        Me._GB_Weather.Controls.Add(Me._L_4_08)
        Me._GB_Weather.ForeColor = System.Drawing.Color.Blue
        Me._GB_Weather.Location = New System.Drawing.Point(4, 5)
        Me._GB_Weather.Name = "_GB_Weather"
        Me._GB_Weather.Size = New System.Drawing.Size(499, 114)
        Me._GB_Weather.TabIndex = 65
        Me._GB_Weather.TabStop = False
        Me._GB_Weather.Text = "天気"
        Me._TT.SetToolTip(Me._GB_Weather, "天気予報の設定")
        '
        '_TB_WeatherPlace
        '
        Me._TB_WeatherPlace.AcceptsReturn = True
        Me._TB_WeatherPlace.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._TB_WeatherPlace.BackColor = System.Drawing.SystemColors.Window
        Me._TB_WeatherPlace.Enabled = False
        Me._TB_WeatherPlace.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_WeatherPlace.ForeColor = System.Drawing.Color.Maroon
        Me._TB_WeatherPlace.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._TB_WeatherPlace.Location = New System.Drawing.Point(86, 9)
        Me._TB_WeatherPlace.Name = "_TB_WeatherPlace"
        Me._TB_WeatherPlace.Size = New System.Drawing.Size(407, 20)
        Me._TB_WeatherPlace.TabIndex = 1
        Me._TB_WeatherPlace.Text = "https://weather.goo.ne.jp/weather/"
        Me._TT.SetToolTip(Me._TB_WeatherPlace, "天気のURL")
        '
        '_UD_OverTime
        '
        Me._UD_OverTime.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_OverTime.AllowKeyInput = False
        Me._UD_OverTime.AutoIncrement = True
        Me._UD_OverTime.BackColor = System.Drawing.SystemColors.Window
        Me._UD_OverTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_OverTime.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.CPE_None
        Me._UD_OverTime.DecimalPlaces = 0
        Me._UD_OverTime.Enabled = False
        Me._UD_OverTime.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_OverTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_OverTime.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_OverTime.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_OverTime.InputType = OzUD.OzUD.EnumInputType.TimeED
        Me._UD_OverTime.InsertMode = False
        Me._UD_OverTime.IntDate = 0
        Me._UD_OverTime.IntTime = 0
        Me._UD_OverTime.Location = New System.Drawing.Point(132, 83)
        Me._UD_OverTime.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_OverTime.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me._UD_OverTime.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_OverTime.Name = "_UD_OverTime"
        Me._UD_OverTime.PaddingZeroLength = 0
        Me._UD_OverTime.Preset = New Decimal(New Integer() {20, 0, 0, 0})
        Me._UD_OverTime.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_OverTime.Size = New System.Drawing.Size(69, 24)
        Me._UD_OverTime.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_OverTime.TabIndex = 7
        Me._UD_OverTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_OverTime.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_OverTime, "予告時間")
        Me._UD_OverTime.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        Me._UD_OverTime.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.VE_EntireString
        '
        '_UD_Size_Weather
        '
        Me._UD_Size_Weather.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Size_Weather.AllowKeyInput = False
        Me._UD_Size_Weather.AutoIncrement = True
        Me._UD_Size_Weather.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Size_Weather.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Size_Weather.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.CPE_None
        Me._UD_Size_Weather.DecimalPlaces = 0
        Me._UD_Size_Weather.Enabled = False
        Me._UD_Size_Weather.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_Size_Weather.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Size_Weather.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Size_Weather.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Size_Weather.InputType = OzUD.OzUD.EnumInputType.TimeED
        Me._UD_Size_Weather.InsertMode = False
        Me._UD_Size_Weather.IntDate = 0
        Me._UD_Size_Weather.IntTime = 0
        Me._UD_Size_Weather.Location = New System.Drawing.Point(309, 36)
        Me._UD_Size_Weather.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Size_Weather.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me._UD_Size_Weather.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me._UD_Size_Weather.Name = "_UD_Size_Weather"
        Me._UD_Size_Weather.PaddingZeroLength = 0
        Me._UD_Size_Weather.Preset = New Decimal(New Integer() {20, 0, 0, 0})
        Me._UD_Size_Weather.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_Size_Weather.Size = New System.Drawing.Size(69, 24)
        Me._UD_Size_Weather.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Size_Weather.TabIndex = 3
        Me._UD_Size_Weather.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_Size_Weather.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_Size_Weather, "フォントサイズ")
        Me._UD_Size_Weather.Value = New Decimal(New Integer() {200, 0, 0, 65536})
        Me._UD_Size_Weather.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.VE_EntireString
        '
        '_L_4_12
        '
        Me._L_4_12.AutoSize = True
        Me._L_4_12.ForeColor = System.Drawing.Color.Blue
        Me._L_4_12.Location = New System.Drawing.Point(328, 63)
        Me._L_4_12.Name = "_L_4_12"
        Me._L_4_12.Size = New System.Drawing.Size(34, 12)
        Me._L_4_12.TabIndex = 64
        Me._L_4_12.Text = "サイズ"
        '
        '_L_4_09
        '
        Me._L_4_09.AutoSize = True
        Me._L_4_09.ForeColor = System.Drawing.Color.Blue
        Me._L_4_09.Location = New System.Drawing.Point(202, 90)
        Me._L_4_09.Name = "_L_4_09"
        Me._L_4_09.Size = New System.Drawing.Size(47, 12)
        Me._L_4_09.TabIndex = 63
        Me._L_4_09.Text = "分前から"
        '
        '_L_4_08
        '
        Me._L_4_08.AutoSize = True
        Me._L_4_08.ForeColor = System.Drawing.Color.Blue
        Me._L_4_08.Location = New System.Drawing.Point(4, 42)
        Me._L_4_08.Name = "_L_4_08"
        Me._L_4_08.Size = New System.Drawing.Size(29, 12)
        Me._L_4_08.TabIndex = 60
        Me._L_4_08.Text = "天気"
        '
        '_HSB_MP3
        '
        Me._HSB_MP3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._HSB_MP3.LargeChange = 5
        Me._HSB_MP3.Location = New System.Drawing.Point(178, 6)
        Me._HSB_MP3.Maximum = 109
        Me._HSB_MP3.Name = "_HSB_MP3"
        Me._HSB_MP3.Size = New System.Drawing.Size(287, 14)
        Me._HSB_MP3.TabIndex = 71
        '
        '_LB_File
        '
        Me._LB_File.BackColor = System.Drawing.Color.LightYellow
        Me._LB_File.Dock = System.Windows.Forms.DockStyle.Fill
        Me._LB_File.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LB_File.FormattingEnabled = True
        Me._LB_File.HorizontalScrollbar = True
        Me._LB_File.IntegralHeight = False
        Me._LB_File.ItemHeight = 16
        Me._LB_File.Location = New System.Drawing.Point(0, 0)
        Me._LB_File.Name = "_LB_File"
        Me._LB_File.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me._LB_File.Size = New System.Drawing.Size(335, 175)
        Me._LB_File.TabIndex = 1
        '
        '_LB_Sel
        '
        Me._LB_Sel.BackColor = System.Drawing.Color.LightCyan
        Me._LB_Sel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._LB_Sel.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LB_Sel.HorizontalScrollbar = True
        Me._LB_Sel.IntegralHeight = False
        Me._LB_Sel.ItemHeight = 16
        Me._LB_Sel.Location = New System.Drawing.Point(0, 0)
        Me._LB_Sel.Name = "_LB_Sel"
        Me._LB_Sel.Size = New System.Drawing.Size(506, 176)
        Me._LB_Sel.TabIndex = 14
        '
        '_L_1_04
        '
        Me._L_1_04.AutoSize = True
        Me._L_1_04.Location = New System.Drawing.Point(123, 7)
        Me._L_1_04.Name = "_L_1_04"
        Me._L_1_04.Size = New System.Drawing.Size(50, 12)
        Me._L_1_04.TabIndex = 72
        Me._L_1_04.Text = "ボリューム"
        '
        '_L_4_04
        '
        Me._L_4_04.AutoSize = True
        Me._L_4_04.Location = New System.Drawing.Point(8, 168)
        Me._L_4_04.Name = "_L_4_04"
        Me._L_4_04.Size = New System.Drawing.Size(43, 12)
        Me._L_4_04.TabIndex = 69
        Me._L_4_04.Text = "スケール"
        '
        '_L_5_03
        '
        Me._L_5_03.AutoSize = True
        Me._L_5_03.ForeColor = System.Drawing.Color.Black
        Me._L_5_03.Location = New System.Drawing.Point(23, 137)
        Me._L_5_03.Name = "_L_5_03"
        Me._L_5_03.Size = New System.Drawing.Size(89, 12)
        Me._L_5_03.TabIndex = 49
        Me._L_5_03.Text = "固定タイマー時間"
        '
        '_L_5_04
        '
        Me._L_5_04.AutoSize = True
        Me._L_5_04.ForeColor = System.Drawing.Color.Black
        Me._L_5_04.Location = New System.Drawing.Point(173, 136)
        Me._L_5_04.Name = "_L_5_04"
        Me._L_5_04.Size = New System.Drawing.Size(17, 12)
        Me._L_5_04.TabIndex = 50
        Me._L_5_04.Text = "分"
        '
        '_L_5_05
        '
        Me._L_5_05.AutoSize = True
        Me._L_5_05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._L_5_05.Location = New System.Drawing.Point(173, 162)
        Me._L_5_05.Name = "_L_5_05"
        Me._L_5_05.Size = New System.Drawing.Size(17, 12)
        Me._L_5_05.TabIndex = 54
        Me._L_5_05.Text = "秒"
        '
        '_L_5_06
        '
        Me._L_5_06.AutoSize = True
        Me._L_5_06.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._L_5_06.Location = New System.Drawing.Point(173, 185)
        Me._L_5_06.Name = "_L_5_06"
        Me._L_5_06.Size = New System.Drawing.Size(17, 12)
        Me._L_5_06.TabIndex = 57
        Me._L_5_06.Text = "分"
        '
        '_L_5_12
        '
        Me._L_5_12.AutoSize = True
        Me._L_5_12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._L_5_12.Location = New System.Drawing.Point(173, 210)
        Me._L_5_12.Name = "_L_5_12"
        Me._L_5_12.Size = New System.Drawing.Size(17, 12)
        Me._L_5_12.TabIndex = 60
        Me._L_5_12.Text = "分"
        '
        '_L_5_13
        '
        Me._L_5_13.AutoSize = True
        Me._L_5_13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._L_5_13.Location = New System.Drawing.Point(165, 210)
        Me._L_5_13.Name = "_L_5_13"
        Me._L_5_13.Size = New System.Drawing.Size(17, 12)
        Me._L_5_13.TabIndex = 60
        Me._L_5_13.Text = "分"
        '
        '_L_5_DBVer
        '
        Me._L_5_DBVer.AutoSize = True
        Me._L_5_DBVer.Location = New System.Drawing.Point(394, 107)
        Me._L_5_DBVer.Name = "_L_5_DBVer"
        Me._L_5_DBVer.Size = New System.Drawing.Size(53, 12)
        Me._L_5_DBVer.TabIndex = 78
        Me._L_5_DBVer.Text = "DB Ver ="
        '
        '_L_6_01
        '
        Me._L_6_01.AutoSize = True
        Me._L_6_01.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_6_01.Location = New System.Drawing.Point(12, 9)
        Me._L_6_01.Name = "_L_6_01"
        Me._L_6_01.Size = New System.Drawing.Size(200, 16)
        Me._L_6_01.TabIndex = 75
        Me._L_6_01.Text = "書式： ｢YYYY/MM/DD 名称｣"
        '
        '_L_6_06
        '
        Me._L_6_06.AutoSize = True
        Me._L_6_06.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_6_06.Location = New System.Drawing.Point(275, 10)
        Me._L_6_06.Name = "_L_6_06"
        Me._L_6_06.Size = New System.Drawing.Size(90, 16)
        Me._L_6_06.TabIndex = 77
        Me._L_6_06.Text = "年 (0は全て)"
        '
        '_L_6_07
        '
        Me._L_6_07.AutoSize = True
        Me._L_6_07.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_6_07.Location = New System.Drawing.Point(12, 9)
        Me._L_6_07.Name = "_L_6_07"
        Me._L_6_07.Size = New System.Drawing.Size(326, 16)
        Me._L_6_07.TabIndex = 75
        Me._L_6_07.Text = "ここに書かれた項目はメモ選択に必ず表示されます"
        '
        '_L_7_01
        '
        Me._L_7_01.AutoSize = True
        Me._L_7_01.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_7_01.Location = New System.Drawing.Point(9, 9)
        Me._L_7_01.Name = "_L_7_01"
        Me._L_7_01.Size = New System.Drawing.Size(200, 16)
        Me._L_7_01.TabIndex = 76
        Me._L_7_01.Text = "書式： ｢MM/DD 名称(|読み)｣"
        '
        '_L_7_02
        '
        Me._L_7_02.AutoSize = True
        Me._L_7_02.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_7_02.Location = New System.Drawing.Point(11, 10)
        Me._L_7_02.Name = "_L_7_02"
        Me._L_7_02.Size = New System.Drawing.Size(40, 16)
        Me._L_7_02.TabIndex = 77
        Me._L_7_02.Text = "検索"
        '
        '_L_DBG
        '
        Me._L_DBG.AutoSize = True
        Me._L_DBG.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._L_DBG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._L_DBG.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_DBG.ForeColor = System.Drawing.Color.Green
        Me._L_DBG.Location = New System.Drawing.Point(452, 413)
        Me._L_DBG.Name = "_L_DBG"
        Me._L_DBG.Size = New System.Drawing.Size(48, 15)
        Me._L_DBG.TabIndex = 78
        Me._L_DBG.Text = "Debug"
        Me._L_DBG.Visible = False
        '
        '_L_Now_D
        '
        Me._L_Now_D.AutoSize = True
        Me._L_Now_D.Font = New System.Drawing.Font("MS UI Gothic", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_Now_D.ForeColor = System.Drawing.Color.Maroon
        Me._L_Now_D.Location = New System.Drawing.Point(273, 299)
        Me._L_Now_D.Name = "_L_Now_D"
        Me._L_Now_D.Size = New System.Drawing.Size(87, 27)
        Me._L_Now_D.TabIndex = 39
        Me._L_Now_D.Text = "00/00"
        Me._L_Now_D.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_L_Now_T
        '
        Me._L_Now_T.AutoSize = True
        Me._L_Now_T.Font = New System.Drawing.Font("MS UI Gothic", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_Now_T.ForeColor = System.Drawing.Color.Maroon
        Me._L_Now_T.Location = New System.Drawing.Point(355, 299)
        Me._L_Now_T.Name = "_L_Now_T"
        Me._L_Now_T.Size = New System.Drawing.Size(114, 27)
        Me._L_Now_T.TabIndex = 40
        Me._L_Now_T.Text = "00:00:00"
        Me._L_Now_T.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._TT.SetToolTip(Me._L_Now_T, "現在時刻")
        '
        '_L_Readme_Fnd
        '
        Me._L_Readme_Fnd.AutoSize = True
        Me._L_Readme_Fnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._L_Readme_Fnd.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_Readme_Fnd.ForeColor = System.Drawing.Color.Red
        Me._L_Readme_Fnd.Location = New System.Drawing.Point(178, 384)
        Me._L_Readme_Fnd.Name = "_L_Readme_Fnd"
        Me._L_Readme_Fnd.Size = New System.Drawing.Size(141, 19)
        Me._L_Readme_Fnd.TabIndex = 7
        Me._L_Readme_Fnd.Text = "件見つかりました"
        Me._L_Readme_Fnd.Visible = False
        '
        '_L_Scale
        '
        Me._L_Scale.Location = New System.Drawing.Point(8, 184)
        Me._L_Scale.Name = "_L_Scale"
        Me._L_Scale.Size = New System.Drawing.Size(43, 12)
        Me._L_Scale.TabIndex = 67
        Me._L_Scale.Text = "1.0"
        Me._L_Scale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_L_SrcDir
        '
        Me._L_SrcDir.AutoSize = True
        Me._L_SrcDir.Dock = System.Windows.Forms.DockStyle.Fill
        Me._L_SrcDir.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_SrcDir.Location = New System.Drawing.Point(0, 0)
        Me._L_SrcDir.Name = "_L_SrcDir"
        Me._L_SrcDir.Size = New System.Drawing.Size(0, 16)
        Me._L_SrcDir.TabIndex = 0
        Me._L_SrcDir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_L_Vol_MP3
        '
        Me._L_Vol_MP3.AutoSize = True
        Me._L_Vol_MP3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L_Vol_MP3.Location = New System.Drawing.Point(439, 7)
        Me._L_Vol_MP3.Name = "_L_Vol_MP3"
        Me._L_Vol_MP3.Size = New System.Drawing.Size(23, 13)
        Me._L_Vol_MP3.TabIndex = 75
        Me._L_Vol_MP3.Text = "00"
        '
        '_OF_Dlg
        '
        Me._OF_Dlg.DefaultExt = "exe"
        Me._OF_Dlg.FileName = "*.exe"
        '
        '_P
        '
        Me._P.Controls.Add(Me._B_Cnl)
        Me._P.Controls.Add(Me._B_OK)
        Me._P.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._P.Location = New System.Drawing.Point(0, 461)
        Me._P.Name = "_P"
        Me._P.Size = New System.Drawing.Size(514, 34)
        Me._P.TabIndex = 51
        '
        '_P_DftMemo
        '
        Me._P_DftMemo.Controls.Add(Me._B_OK_DftMemo)
        Me._P_DftMemo.Controls.Add(Me._L_6_07)
        Me._P_DftMemo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._P_DftMemo.Location = New System.Drawing.Point(0, 401)
        Me._P_DftMemo.Name = "_P_DftMemo"
        Me._P_DftMemo.Size = New System.Drawing.Size(506, 34)
        Me._P_DftMemo.TabIndex = 5
        '
        '_P_HoliD
        '
        Me._P_HoliD.Controls.Add(Me._TB_HolidayYear)
        Me._P_HoliD.Controls.Add(Me._B_OK_HoliD)
        Me._P_HoliD.Controls.Add(Me._L_6_06)
        Me._P_HoliD.Controls.Add(Me._L_6_01)
        Me._P_HoliD.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._P_HoliD.Location = New System.Drawing.Point(0, 401)
        Me._P_HoliD.Name = "_P_HoliD"
        Me._P_HoliD.Size = New System.Drawing.Size(506, 34)
        Me._P_HoliD.TabIndex = 0
        '
        '_TB_HolidayYear
        '
        Me._TB_HolidayYear.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TB_HolidayYear.Location = New System.Drawing.Point(217, 5)
        Me._TB_HolidayYear.Name = "_TB_HolidayYear"
        Me._TB_HolidayYear.Size = New System.Drawing.Size(53, 26)
        Me._TB_HolidayYear.TabIndex = 76
        Me._TB_HolidayYear.Text = "0"
        Me._TB_HolidayYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_P_Intv
        '
        Me._P_Intv.AutoScroll = True
        Me._P_Intv.BackColor = System.Drawing.SystemColors.Control
        Me._P_Intv.Controls.Add(Me._GB_Intv)
        Me._P_Intv.Controls.Add(Me._GB_Jiho)
        Me._P_Intv.Controls.Add(Me._GB_Notice)
        Me._P_Intv.Dock = System.Windows.Forms.DockStyle.Fill
        Me._P_Intv.Location = New System.Drawing.Point(0, 0)
        Me._P_Intv.Name = "_P_Intv"
        Me._P_Intv.Size = New System.Drawing.Size(506, 435)
        Me._P_Intv.TabIndex = 4
        '
        '_P_MP3Vol
        '
        Me._P_MP3Vol.Controls.Add(Me._HSB_MP3)
        Me._P_MP3Vol.Controls.Add(Me._L_Vol_MP3)
        Me._P_MP3Vol.Controls.Add(Me._L_1_04)
        Me._P_MP3Vol.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._P_MP3Vol.Location = New System.Drawing.Point(0, 176)
        Me._P_MP3Vol.Name = "_P_MP3Vol"
        Me._P_MP3Vol.Size = New System.Drawing.Size(506, 25)
        Me._P_MP3Vol.TabIndex = 13
        '
        '_P_ReadMe
        '
        Me._P_ReadMe.Controls.Add(Me._B_Srch_Nxt)
        Me._P_ReadMe.Controls.Add(Me._B_Srch_Prv)
        Me._P_ReadMe.Controls.Add(Me._CbBx_Serch)
        Me._P_ReadMe.Controls.Add(Me._L_7_02)
        Me._P_ReadMe.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._P_ReadMe.Location = New System.Drawing.Point(0, 401)
        Me._P_ReadMe.Name = "_P_ReadMe"
        Me._P_ReadMe.Size = New System.Drawing.Size(506, 34)
        Me._P_ReadMe.TabIndex = 5
        '
        '_P_SplD
        '
        Me._P_SplD.Controls.Add(Me._B_OK_SplD)
        Me._P_SplD.Controls.Add(Me._L_7_01)
        Me._P_SplD.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._P_SplD.Location = New System.Drawing.Point(0, 401)
        Me._P_SplD.Name = "_P_SplD"
        Me._P_SplD.Size = New System.Drawing.Size(506, 34)
        Me._P_SplD.TabIndex = 1
        '
        '_RTB_Readme
        '
        Me._RTB_Readme.BackColor = System.Drawing.Color.White
    End Sub

End Class
