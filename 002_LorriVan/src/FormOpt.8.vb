Imports System.Data.SQLite.SQLiteConnection
Imports OzCalendar
Imports OzDirTV.OzDirTV
Imports OzKMHook
Imports OzIni
Imports OzPB
Imports OzSPI
Imports OzSPI.OzSPI
Imports OzSQL
Imports OzTNLV.OzTNLV
Imports OzUD.OzUD
Imports OzTNLV
Imports System.Xml.Serialization

Partial Public Class FormOpt
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        '
        '_UD_Intv
        '
        Me._UD_Intv.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me._UD_Intv.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Intv.Name = "_UD_Intv"
        Me._UD_Intv.PaddingZeroLength = 0
        Me._UD_Intv.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Intv.SelectionColor = System.Drawing.Color.Blue
        Me._UD_Intv.Size = New System.Drawing.Size(48, 21)
        Me._UD_Intv.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Intv.TabIndex = 8
        Me._UD_Intv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_Intv.ThousandsSeparator = False
        Me._UD_Intv.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Intv.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.ValueEnter
        '
        '_UD_ST_Intv
        '
        Me._UD_ST_Intv.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_ST_Intv.AllowKeyInput = False
        Me._UD_ST_Intv.AutoIncrement = True
        Me._UD_ST_Intv.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_ST_Intv.BackColor = System.Drawing.SystemColors.Window
        Me._UD_ST_Intv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_ST_Intv.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Head
        Me._UD_ST_Intv.DecimalPlaces = 0
        Me._UD_ST_Intv.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._UD_ST_Intv.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_ST_Intv.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_ST_Intv.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_ST_Intv.InputType = OzUD.OzUD.EnumInputType.TimeOnly
        Me._UD_ST_Intv.InsertMode = False
        Me._UD_ST_Intv.IntDate = 0
        Me._UD_ST_Intv.IntTime = 1
        Me._UD_ST_Intv.Location = New System.Drawing.Point(4, 82)
        Me._UD_ST_Intv.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_ST_Intv.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me._UD_ST_Intv.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_ST_Intv.Name = "_UD_ST_Intv"
        Me._UD_ST_Intv.PaddingZeroLength = 0
        Me._UD_ST_Intv.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_ST_Intv.SelectionColor = System.Drawing.Color.Blue
        Me._UD_ST_Intv.Size = New System.Drawing.Size(88, 23)
        Me._UD_ST_Intv.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_ST_Intv.TabIndex = 3
        Me._UD_ST_Intv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_ST_Intv.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_ST_Intv, "時間帯開始")
        Me._UD_ST_Intv.Value = New Decimal(New Integer() {1, 0, 0, 393216})
        Me._UD_ST_Intv.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.ValueEnter
        '
        '_L_2_08
        '
        Me._L_2_08.AutoSize = True
        Me._L_2_08.Location = New System.Drawing.Point(92, 86)
        Me._L_2_08.Name = "_L_2_08"
        Me._L_2_08.Size = New System.Drawing.Size(17, 12)
        Me._L_2_08.TabIndex = 31
        Me._L_2_08.Text = "～"
        '
        '_L_2_05
        '
        Me._L_2_05.AutoSize = True
        Me._L_2_05.ForeColor = System.Drawing.Color.Black
        Me._L_2_05.Location = New System.Drawing.Point(72, 114)
        Me._L_2_05.Name = "_L_2_05"
        Me._L_2_05.Size = New System.Drawing.Size(61, 12)
        Me._L_2_05.TabIndex = 13
        Me._L_2_05.Text = "インターバル"
        '
        '_GB_Jiho
        '
        Me._GB_Jiho.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GB_Jiho.Controls.Add(Me._B_Test_Voice)
        Me._GB_Jiho.Controls.Add(Me._ChkB_H24V)
        Me._GB_Jiho.Controls.Add(Me._ChkB_Message_Voice)
        Me._GB_Jiho.Controls.Add(Me._ChkB_Voice)
        Me._GB_Jiho.Controls.Add(Me._HSB_Voice)
        Me._GB_Jiho.Controls.Add(Me._UD_Dft_Intv)
        Me._GB_Jiho.Controls.Add(Me._L_Vol)
        Me._GB_Jiho.Controls.Add(Me._L_2_01)
        Me._GB_Jiho.Controls.Add(Me._L_2_02)
        Me._GB_Jiho.Controls.Add(Me._L_2_03)
        Me._GB_Jiho.Location = New System.Drawing.Point(8, 3)
        Me._GB_Jiho.Name = "_GB_Jiho"
        Me._GB_Jiho.Size = New System.Drawing.Size(495, 65)
        Me._GB_Jiho.TabIndex = 47
        Me._GB_Jiho.TabStop = False
        Me._GB_Jiho.Text = "時報/メッセージ読み上げ"
        Me._TT.SetToolTip(Me._GB_Jiho, "時報/メッセージ読み上げの設定")
        '
        '_HSB_Voice
        '
        Me._HSB_Voice.LargeChange = 5
        Me._HSB_Voice.Location = New System.Drawing.Point(177, 42)
        Me._HSB_Voice.Maximum = 109
        Me._HSB_Voice.Name = "_HSB_Voice"
        Me._HSB_Voice.Size = New System.Drawing.Size(189, 14)
        Me._HSB_Voice.TabIndex = 5
        '
        '_UD_Dft_Intv
        '
        Me._UD_Dft_Intv.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Dft_Intv.AllowKeyInput = False
        Me._UD_Dft_Intv.AutoIncrement = True
        Me._UD_Dft_Intv.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_Dft_Intv.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Dft_Intv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Dft_Intv.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Head
        Me._UD_Dft_Intv.DecimalPlaces = 0
        Me._UD_Dft_Intv.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_Dft_Intv.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Dft_Intv.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Dft_Intv.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Dft_Intv.InputType = OzUD.OzUD.EnumInputType.Number
        Me._UD_Dft_Intv.InsertMode = False
        Me._UD_Dft_Intv.IntDate = 0
        Me._UD_Dft_Intv.IntTime = 0
        Me._UD_Dft_Intv.Location = New System.Drawing.Point(271, 14)
        Me._UD_Dft_Intv.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Dft_Intv.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me._UD_Dft_Intv.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Dft_Intv.Name = "_UD_Dft_Intv"
        Me._UD_Dft_Intv.PaddingZeroLength = 0
        Me._UD_Dft_Intv.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Dft_Intv.SelectionColor = System.Drawing.Color.Blue
        Me._UD_Dft_Intv.Size = New System.Drawing.Size(48, 21)
        Me._UD_Dft_Intv.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Dft_Intv.TabIndex = 3
        Me._UD_Dft_Intv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_Dft_Intv.ThousandsSeparator = False
        Me._UD_Dft_Intv.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Dft_Intv.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.ValueEnter
        '
        '_L_Vol
        '
        Me._L_Vol.AutoSize = True
        Me._L_Vol.ForeColor = System.Drawing.Color.Black
        Me._L_Vol.Location = New System.Drawing.Point(360, 20)
        Me._L_Vol.Name = "_L_Vol"
        Me._L_Vol.Size = New System.Drawing.Size(11, 12)
        Me._L_Vol.TabIndex = 47
        Me._L_Vol.Text = "0"
        Me._L_Vol.Visible = False
        '
        '_L_2_01
        '
        Me._L_2_01.AutoSize = True
        Me._L_2_01.ForeColor = System.Drawing.Color.Black
        Me._L_2_01.Location = New System.Drawing.Point(174, 18)
        Me._L_2_01.Name = "_L_2_01"
        Me._L_2_01.Size = New System.Drawing.Size(97, 12)
        Me._L_2_01.TabIndex = 44
        Me._L_2_01.Text = "省略時インターバル"
        '
        '_L_2_02
        '
        Me._L_2_02.AutoSize = True
        Me._L_2_02.Location = New System.Drawing.Point(319, 18)
        Me._L_2_02.Name = "_L_2_02"
        Me._L_2_02.Size = New System.Drawing.Size(17, 12)
        Me._L_2_02.TabIndex = 46
        Me._L_2_02.Text = "分"
        '
        '_L_2_03
        '
        Me._L_2_03.Location = New System.Drawing.Point(123, 33)
        Me._L_2_03.Name = "_L_2_03"
        Me._L_2_03.Size = New System.Drawing.Size(54, 32)
        Me._L_2_03.TabIndex = 43
        Me._L_2_03.Text = "読上げ  ボリューム"
        '
        '_GB_Mark
        '
        Me._GB_Mark.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GB_Mark.Controls.Add(Me._RB_12H)
        Me._GB_Mark.Controls.Add(Me._RB_1H)
        Me._GB_Mark.Controls.Add(Me._RB_3H)
        Me._GB_Mark.Controls.Add(Me._RB_6H)
        Me._GB_Mark.Controls.Add(Me._RB_None)
        Me._GB_Mark.ForeColor = System.Drawing.Color.Maroon
        Me._GB_Mark.Location = New System.Drawing.Point(231, 198)
        Me._GB_Mark.Name = "_GB_Mark"
        Me._GB_Mark.Size = New System.Drawing.Size(270, 39)
        Me._GB_Mark.TabIndex = 30
        Me._GB_Mark.TabStop = False
        Me._GB_Mark.Text = "マーカー"
        Me._TT.SetToolTip(Me._GB_Mark, "アナログの時刻マークの設定")
        '
        '_RB_12H
        '
        Me._RB_12H.AutoSize = True
        Me._RB_12H.Location = New System.Drawing.Point(199, 15)
        Me._RB_12H.Name = "_RB_12H"
        Me._RB_12H.Size = New System.Drawing.Size(62, 16)
        Me._RB_12H.TabIndex = 4
        Me._RB_12H.Text = "0時のみ"
        Me._RB_12H.UseVisualStyleBackColor = True
        '
        '_RB_1H
        '
        Me._RB_1H.AutoSize = True
        Me._RB_1H.Checked = True
        Me._RB_1H.Location = New System.Drawing.Point(52, 15)
        Me._RB_1H.Name = "_RB_1H"
        Me._RB_1H.Size = New System.Drawing.Size(49, 16)
        Me._RB_1H.TabIndex = 1
        Me._RB_1H.TabStop = True
        Me._RB_1H.Text = "1H毎"
        Me._RB_1H.UseVisualStyleBackColor = True
        '
        '_RB_3H
        '
        Me._RB_3H.AutoSize = True
        Me._RB_3H.Location = New System.Drawing.Point(101, 15)
        Me._RB_3H.Name = "_RB_3H"
        Me._RB_3H.Size = New System.Drawing.Size(49, 16)
        Me._RB_3H.TabIndex = 2
        Me._RB_3H.Text = "3H毎"
        Me._RB_3H.UseVisualStyleBackColor = True
        '
        '_RB_6H
        '
        Me._RB_6H.AutoSize = True
        Me._RB_6H.Location = New System.Drawing.Point(150, 15)
        Me._RB_6H.Name = "_RB_6H"
        Me._RB_6H.Size = New System.Drawing.Size(49, 16)
        Me._RB_6H.TabIndex = 3
        Me._RB_6H.Text = "6H毎"
        Me._RB_6H.UseVisualStyleBackColor = True
        '
        '_RB_None
        '
        Me._RB_None.AutoSize = True
        Me._RB_None.Location = New System.Drawing.Point(8, 15)
        Me._RB_None.Name = "_RB_None"
        Me._RB_None.Size = New System.Drawing.Size(44, 16)
        Me._RB_None.TabIndex = 0
        Me._RB_None.Text = "無し"
        Me._RB_None.UseVisualStyleBackColor = True
        '
        '_GB_Message
        '
        Me._GB_Message.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._GB_Message.Controls.Add(Me._TC_Message)
        Me._GB_Message.Location = New System.Drawing.Point(8, 276)
        Me._GB_Message.Name = "_GB_Message"
        Me._GB_Message.Size = New System.Drawing.Size(495, 147)
        Me._GB_Message.TabIndex = 20
        Me._GB_Message.TabStop = False
        Me._GB_Message.Text = "メッセージ"
        Me._TT.SetToolTip(Me._GB_Message, "メッセージの設定")
        '
        '_TC_Message
        '
        Me._TC_Message.Controls.Add(Me._TP_Scd)
        Me._TC_Message.Controls.Add(Me._TP_Timer)
        Me._TC_Message.Location = New System.Drawing.Point(5, 16)
        Me._TC_Message.Name = "_TC_Message"
        Me._TC_Message.SelectedIndex = 0
        Me._TC_Message.Size = New System.Drawing.Size(485, 121)
        Me._TC_Message.TabIndex = 0
        '
        '_TP_Scd
        '
        Me._TP_Scd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TP_Scd.Controls.Add(Me._B_Col_Msg_Scd1)
        Me._TP_Scd.Controls.Add(Me._B_Col_Msg_Scd2)
        Me._TP_Scd.Controls.Add(Me._B_Test_Msg_Scd)
        Me._TP_Scd.Controls.Add(Me._CbBx_Font_Msg_Scd)
        Me._TP_Scd.Controls.Add(Me._GB_Style_Msg_Scd)
        Me._TP_Scd.Controls.Add(Me._RB_Dialog_Scd)
        Me._TP_Scd.Controls.Add(Me._RB_Full_Scd)
        Me._TP_Scd.Controls.Add(Me._UD_DspTim_Msg_Scd)
        Me._TP_Scd.Controls.Add(Me._UD_Size_Msg_Scd)
        Me._TP_Scd.Controls.Add(Me._UD_Speed_Msg_Scd)
        Me._TP_Scd.Controls.Add(Me._L_5_08)
        Me._TP_Scd.Controls.Add(Me._L_6_03)
        Me._TP_Scd.Controls.Add(Me._L_6_02)
        Me._TP_Scd.Controls.Add(Me._L_5_07)
        Me._TP_Scd.Controls.Add(Me._ChkB_GradMsg_Scd)
        Me._TP_Scd.Location = New System.Drawing.Point(4, 22)
        Me._TP_Scd.Name = "_TP_Scd"
        Me._TP_Scd.Size = New System.Drawing.Size(477, 95)
        Me._TP_Scd.TabIndex = 0
        Me._TP_Scd.Text = "スケジューラー"
        Me._TP_Scd.UseVisualStyleBackColor = True
        '
        '_GB_Style_Msg_Scd
        '
        Me._GB_Style_Msg_Scd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._GB_Style_Msg_Scd.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GB_Style_Msg_Scd.Controls.Add(Me._ChkB_Bold_Msg_Scd)
        Me._GB_Style_Msg_Scd.Controls.Add(Me._ChkB_Ita_Msg_Scd)
        Me._GB_Style_Msg_Scd.Enabled = False
        Me._GB_Style_Msg_Scd.Location = New System.Drawing.Point(363, 28)
        Me._GB_Style_Msg_Scd.Name = "_GB_Style_Msg_Scd"
        Me._GB_Style_Msg_Scd.Size = New System.Drawing.Size(110, 35)
        Me._GB_Style_Msg_Scd.TabIndex = 5
        Me._GB_Style_Msg_Scd.TabStop = False
        Me._GB_Style_Msg_Scd.Tag = ""
        Me._TT.SetToolTip(Me._GB_Style_Msg_Scd, "メッセージの文字スタイル")
        '
        '_RB_Dialog_Scd
        '
        Me._RB_Dialog_Scd.AutoSize = True
        Me._RB_Dialog_Scd.Checked = True
        Me._RB_Dialog_Scd.Location = New System.Drawing.Point(6, 8)
        Me._RB_Dialog_Scd.Name = "_RB_Dialog_Scd"
        Me._RB_Dialog_Scd.Size = New System.Drawing.Size(68, 16)
        Me._RB_Dialog_Scd.TabIndex = 1
        Me._RB_Dialog_Scd.TabStop = True
        Me._RB_Dialog_Scd.Text = "ダイアログ"
        Me._TT.SetToolTip(Me._RB_Dialog_Scd, "ダイアログで表示")
        Me._RB_Dialog_Scd.UseVisualStyleBackColor = True
        '
        '_RB_Full_Scd
        '
        Me._RB_Full_Scd.AutoSize = True
        Me._RB_Full_Scd.Location = New System.Drawing.Point(80, 8)
        Me._RB_Full_Scd.Name = "_RB_Full_Scd"
        Me._RB_Full_Scd.Size = New System.Drawing.Size(84, 16)
        Me._RB_Full_Scd.TabIndex = 2
        Me._RB_Full_Scd.Text = "フルスクリーン"
        Me._TT.SetToolTip(Me._RB_Full_Scd, "フルスクリーンマーキーで表示")
        Me._RB_Full_Scd.UseVisualStyleBackColor = True
        '
        '_UD_DspTim_Msg_Scd
        '
        Me._UD_DspTim_Msg_Scd.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_DspTim_Msg_Scd.AllowKeyInput = False
        Me._UD_DspTim_Msg_Scd.AutoIncrement = True
        Me._UD_DspTim_Msg_Scd.BackColor = System.Drawing.SystemColors.Window
        Me._UD_DspTim_Msg_Scd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_DspTim_Msg_Scd.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Head
        Me._UD_DspTim_Msg_Scd.DecimalPlaces = 0
        Me._UD_DspTim_Msg_Scd.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_DspTim_Msg_Scd.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_DspTim_Msg_Scd.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_DspTim_Msg_Scd.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_DspTim_Msg_Scd.InputType = OzUD.OzUD.EnumInputType.Number
        Me._UD_DspTim_Msg_Scd.InsertMode = False
        Me._UD_DspTim_Msg_Scd.IntDate = 0
        Me._UD_DspTim_Msg_Scd.IntTime = 0
        Me._UD_DspTim_Msg_Scd.Location = New System.Drawing.Point(201, 66)
        Me._UD_DspTim_Msg_Scd.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_DspTim_Msg_Scd.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
        Me._UD_DspTim_Msg_Scd.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_DspTim_Msg_Scd.Name = "_UD_DspTim_Msg_Scd"
        Me._UD_DspTim_Msg_Scd.PaddingZeroLength = 0
        Me._UD_DspTim_Msg_Scd.Preset = New Decimal(New Integer() {50, 0, 0, 0})
        Me._UD_DspTim_Msg_Scd.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_DspTim_Msg_Scd.Size = New System.Drawing.Size(69, 24)
        Me._UD_DspTim_Msg_Scd.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_DspTim_Msg_Scd.TabIndex = 11
        Me._UD_DspTim_Msg_Scd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_DspTim_Msg_Scd.ThousandsSeparator = False
        Me._UD_DspTim_Msg_Scd.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        Me._UD_DspTim_Msg_Scd.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.ValueEnter
        '
        '_UD_Size_Msg_Scd
        '
        Me._UD_Size_Msg_Scd.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Size_Msg_Scd.AllowKeyInput = False
        Me._UD_Size_Msg_Scd.AutoIncrement = True
        Me._UD_Size_Msg_Scd.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Size_Msg_Scd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Size_Msg_Scd.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Head
        Me._UD_Size_Msg_Scd.DecimalPlaces = 0
        Me._UD_Size_Msg_Scd.Enabled = False
        Me._UD_Size_Msg_Scd.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_Size_Msg_Scd.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Size_Msg_Scd.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Size_Msg_Scd.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Size_Msg_Scd.InputType = OzUD.OzUD.EnumInputType.Number
        Me._UD_Size_Msg_Scd.InsertMode = False
        Me._UD_Size_Msg_Scd.IntDate = 0
        Me._UD_Size_Msg_Scd.IntTime = 0
        Me._UD_Size_Msg_Scd.Location = New System.Drawing.Point(285, 36)
        Me._UD_Size_Msg_Scd.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Size_Msg_Scd.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me._UD_Size_Msg_Scd.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me._UD_Size_Msg_Scd.Name = "_UD_Size_Msg_Scd"
        Me._UD_Size_Msg_Scd.PaddingZeroLength = 0
        Me._UD_Size_Msg_Scd.Preset = New Decimal(New Integer() {50, 0, 0, 0})
        Me._UD_Size_Msg_Scd.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_Size_Msg_Scd.Size = New System.Drawing.Size(69, 24)
        Me._UD_Size_Msg_Scd.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Size_Msg_Scd.TabIndex = 4
        Me._UD_Size_Msg_Scd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_Size_Msg_Scd.ThousandsSeparator = False
        Me._UD_Size_Msg_Scd.Value = New Decimal(New Integer() {1000, 0, 0, 65536})
        Me._UD_Size_Msg_Scd.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.ValueEnter
        '
        '_UD_Speed_Msg_Scd
        '
        Me._UD_Speed_Msg_Scd.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Speed_Msg_Scd.AllowKeyInput = False
        Me._UD_Speed_Msg_Scd.AutoIncrement = True
        Me._UD_Speed_Msg_Scd.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Speed_Msg_Scd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Speed_Msg_Scd.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Head
        Me._UD_Speed_Msg_Scd.DecimalPlaces = 0
        Me._UD_Speed_Msg_Scd.Enabled = False
        Me._UD_Speed_Msg_Scd.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_Speed_Msg_Scd.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Speed_Msg_Scd.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Speed_Msg_Scd.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Speed_Msg_Scd.InputType = OzUD.OzUD.EnumInputType.Number
        Me._UD_Speed_Msg_Scd.InsertMode = False
        Me._UD_Speed_Msg_Scd.IntDate = 0
        Me._UD_Speed_Msg_Scd.IntTime = 0
        Me._UD_Speed_Msg_Scd.Location = New System.Drawing.Point(83, 66)
        Me._UD_Speed_Msg_Scd.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Speed_Msg_Scd.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me._UD_Speed_Msg_Scd.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Speed_Msg_Scd.Name = "_UD_Speed_Msg_Scd"
        Me._UD_Speed_Msg_Scd.PaddingZeroLength = 0
        Me._UD_Speed_Msg_Scd.Preset = New Decimal(New Integer() {5, 0, 0, 0})
        Me._UD_Speed_Msg_Scd.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_Speed_Msg_Scd.Size = New System.Drawing.Size(55, 24)
        Me._UD_Speed_Msg_Scd.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Speed_Msg_Scd.TabIndex = 10
        Me._UD_Speed_Msg_Scd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_Speed_Msg_Scd.ThousandsSeparator = False
        Me._UD_Speed_Msg_Scd.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me._UD_Speed_Msg_Scd.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.ValueEnter
        '
        '_L_5_08
        '
        Me._L_5_08.AutoSize = True
        Me._L_5_08.Enabled = False
        Me._L_5_08.Location = New System.Drawing.Point(7, 73)
        Me._L_5_08.Name = "_L_5_08"
        Me._L_5_08.Size = New System.Drawing.Size(75, 12)
        Me._L_5_08.TabIndex = 63
        Me._L_5_08.Text = "スクロール速度"
        '
        '_L_6_03
        '
        Me._L_6_03.AutoSize = True
        Me._L_6_03.Location = New System.Drawing.Point(274, 73)
        Me._L_6_03.Name = "_L_6_03"
        Me._L_6_03.Size = New System.Drawing.Size(69, 12)
        Me._L_6_03.TabIndex = 66
        Me._L_6_03.Text = "秒 (0は手動)"
        '
        '_L_6_02
        '
        Me._L_6_02.Location = New System.Drawing.Point(145, 66)
        Me._L_6_02.Name = "_L_6_02"
        Me._L_6_02.Size = New System.Drawing.Size(61, 25)
        Me._L_6_02.TabIndex = 65
        Me._L_6_02.Text = "メッセージ表示時間"
        '
        '_L_5_07
        '
        Me._L_5_07.AutoSize = True
        Me._L_5_07.Enabled = False
        Me._L_5_07.Location = New System.Drawing.Point(251, 43)
        Me._L_5_07.Name = "_L_5_07"
        Me._L_5_07.Size = New System.Drawing.Size(34, 12)
        Me._L_5_07.TabIndex = 61
        Me._L_5_07.Text = "サイズ"
        '
        '_TP_Timer
        '
        Me._TP_Timer.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TP_Timer.Controls.Add(Me._B_Col_Msg_Timer1)
        Me._TP_Timer.Controls.Add(Me._B_Col_Msg_Timer2)
        Me._TP_Timer.Controls.Add(Me._B_Test_Msg_Timer)
        Me._TP_Timer.Controls.Add(Me._CbBx_Font_Msg_Timer)
        Me._TP_Timer.Controls.Add(Me._RB_Dialog_Timer)
        Me._TP_Timer.Controls.Add(Me._RB_Full_Timer)
        Me._TP_Timer.Controls.Add(Me._UD_DspTim_Msg_Timer)
        Me._TP_Timer.Controls.Add(Me._UD_Size_Msg_Timer)
        Me._TP_Timer.Controls.Add(Me._UD_Speed_Msg_Timer)
        Me._TP_Timer.Controls.Add(Me._GB_Style_Msg_Timer)
        Me._TP_Timer.Controls.Add(Me._ChkB_GradMsg_Timer)
        Me._TP_Timer.Controls.Add(Me._L_5_09)
        Me._TP_Timer.Controls.Add(Me._L_6_05)
        Me._TP_Timer.Controls.Add(Me._L_6_04)
        Me._TP_Timer.Controls.Add(Me._L_5_10)
        Me._TP_Timer.Location = New System.Drawing.Point(4, 22)
        Me._TP_Timer.Name = "_TP_Timer"
        Me._TP_Timer.Size = New System.Drawing.Size(477, 95)
        Me._TP_Timer.TabIndex = 0
        Me._TP_Timer.Text = "タイマー"
        Me._TP_Timer.UseVisualStyleBackColor = True
        '
        '_RB_Dialog_Timer
        '
        Me._RB_Dialog_Timer.AutoSize = True
        Me._RB_Dialog_Timer.Checked = True
        Me._RB_Dialog_Timer.Location = New System.Drawing.Point(6, 8)
        Me._RB_Dialog_Timer.Name = "_RB_Dialog_Timer"
        Me._RB_Dialog_Timer.Size = New System.Drawing.Size(68, 16)
        Me._RB_Dialog_Timer.TabIndex = 1
        Me._RB_Dialog_Timer.TabStop = True
        Me._RB_Dialog_Timer.Text = "ダイアログ"
        Me._TT.SetToolTip(Me._RB_Dialog_Timer, "ダイアログで表示")
        Me._RB_Dialog_Timer.UseVisualStyleBackColor = True
        '
        '_RB_Full_Timer
        '
        Me._RB_Full_Timer.AutoSize = True
        Me._RB_Full_Timer.Location = New System.Drawing.Point(80, 8)
        Me._RB_Full_Timer.Name = "_RB_Full_Timer"
        Me._RB_Full_Timer.Size = New System.Drawing.Size(84, 16)
        Me._RB_Full_Timer.TabIndex = 2
        Me._RB_Full_Timer.Text = "フルスクリーン"
        Me._TT.SetToolTip(Me._RB_Full_Timer, "フルスクリーンマーキーで表示")
        Me._RB_Full_Timer.UseVisualStyleBackColor = True
        '
        '_UD_DspTim_Msg_Timer
        '
        Me._UD_DspTim_Msg_Timer.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_DspTim_Msg_Timer.AllowKeyInput = False
        Me._UD_DspTim_Msg_Timer.AutoIncrement = True
        Me._UD_DspTim_Msg_Timer.BackColor = System.Drawing.SystemColors.Window
        Me._UD_DspTim_Msg_Timer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_DspTim_Msg_Timer.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Head
        Me._UD_DspTim_Msg_Timer.DecimalPlaces = 0
        Me._UD_DspTim_Msg_Timer.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_DspTim_Msg_Timer.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_DspTim_Msg_Timer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_DspTim_Msg_Timer.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_DspTim_Msg_Timer.InputType = OzUD.OzUD.EnumInputType.Number
        Me._UD_DspTim_Msg_Timer.InsertMode = False
        Me._UD_DspTim_Msg_Timer.IntDate = 0
        Me._UD_DspTim_Msg_Timer.IntTime = 0
        Me._UD_DspTim_Msg_Timer.Location = New System.Drawing.Point(201, 66)
        Me._UD_DspTim_Msg_Timer.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_DspTim_Msg_Timer.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
        Me._UD_DspTim_Msg_Timer.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_DspTim_Msg_Timer.Name = "_UD_DspTim_Msg_Timer"
        Me._UD_DspTim_Msg_Timer.PaddingZeroLength = 0
        Me._UD_DspTim_Msg_Timer.Preset = New Decimal(New Integer() {50, 0, 0, 0})
        Me._UD_DspTim_Msg_Timer.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_DspTim_Msg_Timer.Size = New System.Drawing.Size(69, 24)
        Me._UD_DspTim_Msg_Timer.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_DspTim_Msg_Timer.TabIndex = 11
        Me._UD_DspTim_Msg_Timer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_DspTim_Msg_Timer.ThousandsSeparator = False
        Me._UD_DspTim_Msg_Timer.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        Me._UD_DspTim_Msg_Timer.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.ValueEnter
        '
        '_UD_Size_Msg_Timer
        '
        Me._UD_Size_Msg_Timer.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Size_Msg_Timer.AllowKeyInput = False
        Me._UD_Size_Msg_Timer.AutoIncrement = True
        Me._UD_Size_Msg_Timer.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Size_Msg_Timer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Size_Msg_Timer.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Head
        Me._UD_Size_Msg_Timer.DecimalPlaces = 0
        Me._UD_Size_Msg_Timer.Enabled = False
        Me._UD_Size_Msg_Timer.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_Size_Msg_Timer.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Size_Msg_Timer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Size_Msg_Timer.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Size_Msg_Timer.InputType = OzUD.OzUD.EnumInputType.Number
        Me._UD_Size_Msg_Timer.InsertMode = False
        Me._UD_Size_Msg_Timer.IntDate = 0
        Me._UD_Size_Msg_Timer.IntTime = 0
        Me._UD_Size_Msg_Timer.Location = New System.Drawing.Point(285, 36)
        Me._UD_Size_Msg_Timer.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Size_Msg_Timer.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me._UD_Size_Msg_Timer.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me._UD_Size_Msg_Timer.Name = "_UD_Size_Msg_Timer"
        Me._UD_Size_Msg_Timer.PaddingZeroLength = 0
        Me._UD_Size_Msg_Timer.Preset = New Decimal(New Integer() {50, 0, 0, 0})
        Me._UD_Size_Msg_Timer.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_Size_Msg_Timer.Size = New System.Drawing.Size(69, 24)
        Me._UD_Size_Msg_Timer.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Size_Msg_Timer.TabIndex = 4
        Me._UD_Size_Msg_Timer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_Size_Msg_Timer.ThousandsSeparator = False
        Me._UD_Size_Msg_Timer.Value = New Decimal(New Integer() {1000, 0, 0, 65536})
        Me._UD_Size_Msg_Timer.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.ValueEnter
        '
        '_UD_Speed_Msg_Timer
        '
        Me._UD_Speed_Msg_Timer.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Speed_Msg_Timer.AllowKeyInput = False
        Me._UD_Speed_Msg_Timer.AutoIncrement = True
        Me._UD_Speed_Msg_Timer.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Speed_Msg_Timer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Speed_Msg_Timer.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Head
        Me._UD_Speed_Msg_Timer.DecimalPlaces = 0
        Me._UD_Speed_Msg_Timer.Enabled = False
        Me._UD_Speed_Msg_Timer.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_Speed_Msg_Timer.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Speed_Msg_Timer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Speed_Msg_Timer.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Speed_Msg_Timer.InputType = OzUD.OzUD.EnumInputType.Number
        Me._UD_Speed_Msg_Timer.InsertMode = False
        Me._UD_Speed_Msg_Timer.IntDate = 0
        Me._UD_Speed_Msg_Timer.IntTime = 0
        Me._UD_Speed_Msg_Timer.Location = New System.Drawing.Point(83, 66)
        Me._UD_Speed_Msg_Timer.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Speed_Msg_Timer.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me._UD_Speed_Msg_Timer.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Speed_Msg_Timer.Name = "_UD_Speed_Msg_Timer"
        Me._UD_Speed_Msg_Timer.PaddingZeroLength = 0
        Me._UD_Speed_Msg_Timer.Preset = New Decimal(New Integer() {5, 0, 0, 0})
        Me._UD_Speed_Msg_Timer.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_Speed_Msg_Timer.Size = New System.Drawing.Size(55, 24)
        Me._UD_Speed_Msg_Timer.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Speed_Msg_Timer.TabIndex = 10
        Me._UD_Speed_Msg_Timer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_Speed_Msg_Timer.ThousandsSeparator = False
        Me._UD_Speed_Msg_Timer.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me._UD_Speed_Msg_Timer.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.ValueEnter
        '
        '_GB_Style_Msg_Timer
        '
        Me._GB_Style_Msg_Timer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._GB_Style_Msg_Timer.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GB_Style_Msg_Timer.Controls.Add(Me._ChkB_Bold_Msg_Timer)
        Me._GB_Style_Msg_Timer.Controls.Add(Me._ChkB_Ita_Msg_Timer)
        Me._GB_Style_Msg_Timer.Enabled = False
        Me._GB_Style_Msg_Timer.Location = New System.Drawing.Point(363, 28)
        Me._GB_Style_Msg_Timer.Name = "_GB_Style_Msg_Timer"
        Me._GB_Style_Msg_Timer.Size = New System.Drawing.Size(110, 35)
        Me._GB_Style_Msg_Timer.TabIndex = 5
        Me._GB_Style_Msg_Timer.TabStop = False
        Me._GB_Style_Msg_Timer.Tag = ""
        Me._TT.SetToolTip(Me._GB_Style_Msg_Timer, "メッセージの文字スタイル")
        '
        '_L_5_09
        '
        Me._L_5_09.AutoSize = True
        Me._L_5_09.Enabled = False
        Me._L_5_09.Location = New System.Drawing.Point(251, 43)
        Me._L_5_09.Name = "_L_5_09"
        Me._L_5_09.Size = New System.Drawing.Size(34, 12)
        Me._L_5_09.TabIndex = 72
        Me._L_5_09.Text = "サイズ"
        '
        '_L_6_05
        '
        Me._L_6_05.AutoSize = True
        Me._L_6_05.Location = New System.Drawing.Point(274, 73)
        Me._L_6_05.Name = "_L_6_05"
        Me._L_6_05.Size = New System.Drawing.Size(69, 12)
        Me._L_6_05.TabIndex = 76
        Me._L_6_05.Text = "秒 (0は手動)"
        '
        '_L_6_04
        '
        Me._L_6_04.Location = New System.Drawing.Point(145, 66)
        Me._L_6_04.Name = "_L_6_04"
        Me._L_6_04.Size = New System.Drawing.Size(61, 25)
        Me._L_6_04.TabIndex = 75
        Me._L_6_04.Text = "メッセージ表示時間"
        '
        '_L_5_10
        '
        Me._L_5_10.AutoSize = True
        Me._L_5_10.Enabled = False
        Me._L_5_10.Location = New System.Drawing.Point(7, 73)
        Me._L_5_10.Name = "_L_5_10"
        Me._L_5_10.Size = New System.Drawing.Size(75, 12)
        Me._L_5_10.TabIndex = 73
        Me._L_5_10.Text = "スクロール速度"
        '
        '_GB_MP3
        '
        Me._GB_MP3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GB_MP3.Controls.Add(Me._UD_Max_Play)
        Me._GB_MP3.Controls.Add(Me._ChkB_Rand_Play)
        Me._GB_MP3.Controls.Add(Me._ChkB_Limit)
        Me._GB_MP3.Controls.Add(Me._L_1_03)
        Me._GB_MP3.Location = New System.Drawing.Point(6, 293)
        Me._GB_MP3.Name = "_GB_MP3"
        Me._GB_MP3.Size = New System.Drawing.Size(260, 38)
        Me._GB_MP3.TabIndex = 2
        Me._GB_MP3.TabStop = False
        Me._GB_MP3.Text = "MP3"
        Me._TT.SetToolTip(Me._GB_MP3, "MP3再生の設定")
        '
        '_UD_Max_Play
        '
        Me._UD_Max_Play.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Max_Play.AllowKeyInput = False
        Me._UD_Max_Play.AutoIncrement = True
        Me._UD_Max_Play.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_Max_Play.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Max_Play.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Max_Play.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Head
        Me._UD_Max_Play.DecimalPlaces = 0
        Me._UD_Max_Play.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_Max_Play.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Max_Play.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Max_Play.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Max_Play.InputType = OzUD.OzUD.EnumInputType.Number
        Me._UD_Max_Play.InsertMode = False
        Me._UD_Max_Play.IntDate = 0
        Me._UD_Max_Play.IntTime = 0
        Me._UD_Max_Play.Location = New System.Drawing.Point(191, 10)
        Me._UD_Max_Play.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Max_Play.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me._UD_Max_Play.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Max_Play.Name = "_UD_Max_Play"
        Me._UD_Max_Play.PaddingZeroLength = 0
        Me._UD_Max_Play.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Max_Play.SelectionColor = System.Drawing.Color.Blue
        Me._UD_Max_Play.Size = New System.Drawing.Size(48, 21)
        Me._UD_Max_Play.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Max_Play.TabIndex = 3
        Me._UD_Max_Play.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_Max_Play.ThousandsSeparator = False
        Me._UD_Max_Play.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me._UD_Max_Play.ValueOnEnter = OzUD.OzUD.ENumValueOnEnter.ValueEnter
        '
        '_L_1_03
        '
        Me._L_1_03.AutoSize = True
        Me._L_1_03.Location = New System.Drawing.Point(239, 15)
        Me._L_1_03.Name = "_L_1_03"
        Me._L_1_03.Size = New System.Drawing.Size(17, 12)
        Me._L_1_03.TabIndex = 73
        Me._L_1_03.Text = "分"
        '
        '_GB_Notice
        '
        Me._GB_Notice.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._GB_Notice.Controls.Add(Me._B_Test_Notice)
        Me._GB_Notice.Controls.Add(Me._HSB_Notice)
        Me._GB_Notice.Controls.Add(Me._ChkB_Notice)
        Me._GB_Notice.Controls.Add(Me._ChkB_Notice_At0)
        Me._GB_Notice.Controls.Add(Me._L_2_04)
        Me._GB_Notice.Location = New System.Drawing.Point(8, 71)
        Me._GB_Notice.Name = "_GB_Notice"
        Me._GB_Notice.Size = New System.Drawing.Size(495, 44)
        Me._GB_Notice.TabIndex = 7
        Me._GB_Notice.TabStop = False
        Me._GB_Notice.Text = "時報予告音"
        Me._TT.SetToolTip(Me._GB_Notice, "時報予告音の設定")
        '
        '_HSB_Notice
        '
        Me._HSB_Notice.LargeChange = 5
        Me._HSB_Notice.Location = New System.Drawing.Point(233, 17)
        Me._HSB_Notice.Maximum = 109
        Me._HSB_Notice.Name = "_HSB_Notice"
        Me._HSB_Notice.Size = New System.Drawing.Size(188, 14)
        Me._HSB_Notice.TabIndex = 3
        '
        '_L_2_04
        '
        Me._L_2_04.AutoSize = True
        Me._L_2_04.Location = New System.Drawing.Point(182, 18)
        Me._L_2_04.Name = "_L_2_04"
        Me._L_2_04.Size = New System.Drawing.Size(50, 12)
        Me._L_2_04.TabIndex = 49
        Me._L_2_04.Text = "ボリューム"
        '
        '_GB_PosMod
        '
        Me._GB_PosMod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._GB_PosMod.Controls.Add(Me._L_MainPos)
        Me._GB_PosMod.Controls.Add(Me._CbBx_ModItem)
        Me._GB_PosMod.Controls.Add(Me._UD_ModH)
        Me._GB_PosMod.Controls.Add(Me._UD_ModV)
        Me._GB_PosMod.Controls.Add(Me._L_4_05)
        Me._GB_PosMod.Controls.Add(Me._L_4_06)
        Me._GB_PosMod.Controls.Add(Me._ChkB_Debug)
        Me._GB_PosMod.Controls.Add(Me._L_4_07)
        Me._GB_PosMod.Location = New System.Drawing.Point(231, 360)
        Me._GB_PosMod.Name = "_GB_PosMod"
        Me._GB_PosMod.Size = New System.Drawing.Size(270, 75)
        Me._GB_PosMod.TabIndex = 50
        Me._GB_PosMod.TabStop = False
        Me._GB_PosMod.Text = "位置微調整"
        '
        '_UD_ModH
        '
        Me._UD_ModH.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_ModH.AllowKeyInput = False
        Me._UD_ModH.AutoIncrement = True
        Me._UD_ModH.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._UD_ModH.BackColor = System.Drawing.SystemColors.Window
        Me._UD_ModH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_ModH.CulletPositionOnEnter = OzUD.OzUD.ENumCulletPosOnEnter.Head
        Me._UD_ModH.DecimalPlaces = 0
        Me._UD_ModH.Enabled = False
        Me._UD_ModH.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me._UD_ModH.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_ModH.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_ModH.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_ModH.InputType = OzUD.OzUD.EnumInputType.Number
        Me._UD_ModH.InsertMode = False
        Me._UD_ModH.IntDate = 0
        Me._UD_ModH.IntTime = 0
        Me._UD_ModH.Location = New System.Drawing.Point(134, 15)
        Me._UD_ModH.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_ModH.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
    End Sub

#End Region

End Class
