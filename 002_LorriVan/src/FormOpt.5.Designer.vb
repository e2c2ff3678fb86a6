Partial Class FormOpt
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me._B_Add_Item = New System.Windows.Forms.Button()
        Me._B_Cnl = New System.Windows.Forms.Button()
        Me._B_Col_Border = New System.Windows.Forms.Button()
        Me._B_Col_Center = New System.Windows.Forms.Button()
        Me._B_Col_Date = New System.Windows.Forms.Button()
        Me._B_Col_Hatch_A_In = New System.Windows.Forms.Button()
        Me._B_Col_Hatch_A_Out = New System.Windows.Forms.Button()
        Me._B_Col_Hatch_D_Btm = New System.Windows.Forms.Button()
        Me._B_Col_Hatch_D_Top = New System.Windows.Forms.Button()
        Me._B_Col_Long = New System.Windows.Forms.Button()
        Me._B_Col_Mark1 = New System.Windows.Forms.Button()
        Me._B_Col_Mark12 = New System.Windows.Forms.Button()
        Me._B_Col_Mark3 = New System.Windows.Forms.Button()
        Me._B_Col_Mark6 = New System.Windows.Forms.Button()
        Me._B_Col_Msg_Scd1 = New System.Windows.Forms.Button()
        Me._B_Col_Msg_Scd2 = New System.Windows.Forms.Button()
        Me._B_Col_Msg_Timer1 = New System.Windows.Forms.Button()
        Me._B_Col_Msg_Timer2 = New System.Windows.Forms.Button()
        Me._B_Col_Sec = New System.Windows.Forms.Button()
        Me._B_Col_Shadow = New System.Windows.Forms.Button()
        Me._B_Col_Short = New System.Windows.Forms.Button()
        Me._B_Col_Time = New System.Windows.Forms.Button()
        Me._B_Col_Weather = New System.Windows.Forms.Button()
        Me._B_Del_Intv = New System.Windows.Forms.Button()
        Me._B_Del_Task = New System.Windows.Forms.Button()
        Me._B_Folder_Act_Task = New System.Windows.Forms.Button()
        Me._B_OK = New System.Windows.Forms.Button()
        Me._B_OK_DftMemo = New System.Windows.Forms.Button()
        Me._B_OK_HoliD = New System.Windows.Forms.Button()
        Me._B_OK_SplD = New System.Windows.Forms.Button()
        Me._B_Play_Down = New System.Windows.Forms.Button()
        Me._B_Play_Up = New System.Windows.Forms.Button()
        Me._B_ReMake = New System.Windows.Forms.Button()
        Me._B_Remove_Item = New System.Windows.Forms.Button()
        Me._B_Scd_Place = New System.Windows.Forms.Button()
        Me._B_Sel_All = New System.Windows.Forms.Button()
        Me._B_Srch_Nxt = New System.Windows.Forms.Button()
        Me._B_Srch_Prv = New System.Windows.Forms.Button()
        Me._B_Stop_Play = New System.Windows.Forms.Button()
        Me._B_Test_Alarm1 = New System.Windows.Forms.Button()
        Me._B_Test_Alarm2 = New System.Windows.Forms.Button()
        Me._B_Test_Msg_Scd = New System.Windows.Forms.Button()
        Me._B_Test_Msg_Timer = New System.Windows.Forms.Button()
        Me._B_Test_Notice = New System.Windows.Forms.Button()
        Me._B_Test_Voice = New System.Windows.Forms.Button()
        Me._B_Upd_Intv = New System.Windows.Forms.Button()
        Me._B_Upd_PlayList = New System.Windows.Forms.Button()
        Me._B_Upd_Task = New System.Windows.Forms.Button()
        Me._CbBx_Act_Task = New LorriVan.ComboBoxEx()
        Me._CbBx_Font_Date = New System.Windows.Forms.ComboBox()
        Me._CbBx_Font_Msg_Scd = New System.Windows.Forms.ComboBox()
        Me._CbBx_Font_Msg_Timer = New System.Windows.Forms.ComboBox()
        Me._CbBx_Font_Time = New System.Windows.Forms.ComboBox()
        Me._CbBx_Font_Weather = New System.Windows.Forms.ComboBox()
        Me._CbBx_Hatch = New System.Windows.Forms.ComboBox()
        Me._CbBx_Intv_Set = New System.Windows.Forms.ComboBox()
        Me._CbBx_ModItem = New System.Windows.Forms.ComboBox()
        Me._CbBx_Serch = New System.Windows.Forms.ComboBox()
        Me._CbBx_Task_Set = New System.Windows.Forms.ComboBox()
        Me._ChkB_01_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_01_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_02_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_02_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_03_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_03_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_04_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_04_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_05_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_05_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_06_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_06_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_07_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_07_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_08_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_08_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_09_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_09_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_10_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_10_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_11_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_11_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_12_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_12_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_13_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_13_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_14_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_14_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_15_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_15_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_16_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_16_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_17_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_17_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_18_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_18_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_19_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_19_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_1Line = New System.Windows.Forms.CheckBox()
        Me._ChkB_20_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_20_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_21_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_21_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_22_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_22_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_23_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_23_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_24_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_24_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_25_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_25_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_26_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_26_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_27_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_27_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_28_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_28_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_29_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_29_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_30_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_30_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_31_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_31_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_Analog = New System.Windows.Forms.CheckBox()
        Me._ChkB_BaseWeekday_Task_Fri = New System.Windows.Forms.CheckBox()
        Me._ChkB_BaseWeekday_Task_Mon = New System.Windows.Forms.CheckBox()
        Me._ChkB_BaseWeekday_Task_Sat = New System.Windows.Forms.CheckBox()
        Me._ChkB_BaseWeekday_Task_Sun = New System.Windows.Forms.CheckBox()
        Me._ChkB_BaseWeekday_Task_Thu = New System.Windows.Forms.CheckBox()
        Me._ChkB_BaseWeekday_Task_Tue = New System.Windows.Forms.CheckBox()
        Me._ChkB_BaseWeekday_Task_Wed = New System.Windows.Forms.CheckBox()
        Me._ChkB_Bold_Date = New System.Windows.Forms.CheckBox()
        Me._ChkB_Bold_Msg_Scd = New System.Windows.Forms.CheckBox()
        Me._ChkB_Bold_Msg_Timer = New System.Windows.Forms.CheckBox()
        Me._ChkB_Bold_Time = New System.Windows.Forms.CheckBox()
        Me._ChkB_Bold_Weather = New System.Windows.Forms.CheckBox()
        Me._ChkB_Conf = New System.Windows.Forms.CheckBox()
        Me._ChkB_ConfDown = New System.Windows.Forms.CheckBox()
        Me._ChkB_Debug = New System.Windows.Forms.CheckBox()
        Me._ChkB_Digital = New System.Windows.Forms.CheckBox()
        Me._ChkB_Disp_DoW_Date = New System.Windows.Forms.CheckBox()
        Me._ChkB_Disp_DoW_Time = New System.Windows.Forms.CheckBox()
        Me._ChkB_DotDoW = New System.Windows.Forms.CheckBox()
        Me._ChkB_DownOnFail = New System.Windows.Forms.CheckBox()
        Me._ChkB_Enable_Day_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_Enable_Day_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_Enable_DoW_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_Enable_DoW_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_Enable_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_Enable_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_Follow = New System.Windows.Forms.CheckBox()
        Me._ChkB_Gen = New System.Windows.Forms.CheckBox()
        Me._ChkB_GenJ = New System.Windows.Forms.CheckBox()
        Me._ChkB_GradHatch_A = New System.Windows.Forms.CheckBox()
        Me._ChkB_GradHatch_D = New System.Windows.Forms.CheckBox()
        Me._ChkB_GradMsg_Scd = New System.Windows.Forms.CheckBox()
        Me._ChkB_GradMsg_Timer = New System.Windows.Forms.CheckBox()
        Me._ChkB_H24D = New System.Windows.Forms.CheckBox()
        Me._ChkB_H24V = New System.Windows.Forms.CheckBox()
        Me._ChkB_Hatch = New System.Windows.Forms.CheckBox()
        Me._ChkB_Hatch_A = New System.Windows.Forms.CheckBox()
        Me._ChkB_Hatch_D = New System.Windows.Forms.CheckBox()
        Me._ChkB_Hiber = New System.Windows.Forms.CheckBox()
        Me._ChkB_Holiday_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_Holiday_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_Ita_Date = New System.Windows.Forms.CheckBox()
        Me._ChkB_Ita_Msg_Scd = New System.Windows.Forms.CheckBox()
        Me._ChkB_Ita_Msg_Timer = New System.Windows.Forms.CheckBox()
        Me._ChkB_Ita_Time = New System.Windows.Forms.CheckBox()
        Me._ChkB_Ita_Weather = New System.Windows.Forms.CheckBox()
        Me._ChkB_LastDay_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_LastDay_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_Limit = New System.Windows.Forms.CheckBox()
        Me._ChkB_Message_Voice = New System.Windows.Forms.CheckBox()
        Me._ChkB_Mute = New System.Windows.Forms.CheckBox()
        Me._ChkB_Notice = New System.Windows.Forms.CheckBox()
        Me._ChkB_Notice_At0 = New System.Windows.Forms.CheckBox()
        Me._ChkB_NumOnly = New System.Windows.Forms.CheckBox()
        Me._ChkB_OvrCnt = New System.Windows.Forms.CheckBox()
        Me._ChkB_Rand_Play = New System.Windows.Forms.CheckBox()
        Me._ChkB_REdge = New System.Windows.Forms.CheckBox()
        Me._ChkB_Reload = New System.Windows.Forms.CheckBox()
        Me._ChkB_RqJPHdr = New System.Windows.Forms.CheckBox()
        Me._ChkB_RqOffset = New System.Windows.Forms.CheckBox()
        Me._ChkB_Scd = New System.Windows.Forms.CheckBox()
        Me._ChkB_ScdOver = New System.Windows.Forms.CheckBox()
        Me._ChkB_Second = New System.Windows.Forms.CheckBox()
        Me._ChkB_Spot = New System.Windows.Forms.CheckBox()
        Me._ChkB_Start_Voice = New System.Windows.Forms.CheckBox()
        Me._ChkB_SunD_Start = New System.Windows.Forms.CheckBox()
        Me._ChkB_TimeOnly = New System.Windows.Forms.CheckBox()
        Me._ChkB_Tray = New System.Windows.Forms.CheckBox()
        Me._ChkB_Voice = New System.Windows.Forms.CheckBox()
        Me._ChkB_W1 = New System.Windows.Forms.CheckBox()
        Me._ChkB_W2 = New System.Windows.Forms.CheckBox()
        Me._ChkB_W3 = New System.Windows.Forms.CheckBox()
        Me._ChkB_W4 = New System.Windows.Forms.CheckBox()
        Me._ChkB_W5 = New System.Windows.Forms.CheckBox()
        Me._ChkB_Weather = New System.Windows.Forms.CheckBox()
        Me._ChkB_Weather_Next = New System.Windows.Forms.CheckBox()
        Me._ChkB_Weekday_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_Weekday_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_Y2 = New System.Windows.Forms.CheckBox()
        Me._ChkB_Y4 = New System.Windows.Forms.CheckBox()
        Me._ChkB_Y_1_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_Y_1_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_Y_2_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_Y_2_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_Y_3_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_Y_3_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_Y_4_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_Y_4_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_Y_5_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_Y_5_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_Y_6_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_Y_6_Task = New System.Windows.Forms.CheckBox()
        Me._ChkB_Y_7_Intv = New System.Windows.Forms.CheckBox()
        Me._ChkB_Y_7_Task = New System.Windows.Forms.CheckBox()
        Me._CMS_Intv = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._Col_Dlg = New System.Windows.Forms.ColorDialog()
        Me._FB_Dlg = New System.Windows.Forms.FolderBrowserDialog()
        Me._Font_Dlg = New System.Windows.Forms.FontDialog()
        Me._GB_Alarm_Vol = New System.Windows.Forms.GroupBox()
        Me._GB_BaseWeekday = New System.Windows.Forms.GroupBox()
        Me._GB_Cal = New System.Windows.Forms.GroupBox()
        Me._GB_Col = New System.Windows.Forms.GroupBox()
        Me._GB_Date_Intv = New System.Windows.Forms.GroupBox()
        Me._GB_Date_Lim_Intv = New System.Windows.Forms.GroupBox()
        Me._GB_Date_Lim_Task = New System.Windows.Forms.GroupBox()
        Me._GB_Date_Task = New System.Windows.Forms.GroupBox()
        Me._GB_Gen = New System.Windows.Forms.GroupBox()
        Me._GB_GrgY = New System.Windows.Forms.GroupBox()
        Me._GB_Hatch = New System.Windows.Forms.GroupBox()
        Me._GB_Intv = New System.Windows.Forms.GroupBox()
        Me._GB_Jiho = New System.Windows.Forms.GroupBox()
        Me._GB_Mark = New System.Windows.Forms.GroupBox()
        Me._GB_Message = New System.Windows.Forms.GroupBox()
        Me._GB_MP3 = New System.Windows.Forms.GroupBox()
        Me._GB_Notice = New System.Windows.Forms.GroupBox()
        Me._GB_PosMod = New System.Windows.Forms.GroupBox()
        Me._GB_Scd = New System.Windows.Forms.GroupBox()
        Me._GB_Spot = New System.Windows.Forms.GroupBox()
        Me._GB_Style_Date = New System.Windows.Forms.GroupBox()
        Me._GB_Style_Msg_Scd = New System.Windows.Forms.GroupBox()
        Me._GB_Style_Msg_Timer = New System.Windows.Forms.GroupBox()
        Me._GB_Style_Time = New System.Windows.Forms.GroupBox()
        Me._GB_Style_Weather = New System.Windows.Forms.GroupBox()
        Me._GB_Task = New System.Windows.Forms.GroupBox()
        Me._GB_Weather = New System.Windows.Forms.GroupBox()
        Me._HSB_Alarm1 = New System.Windows.Forms.HScrollBar()
        Me._HSB_Alarm2 = New System.Windows.Forms.HScrollBar()
        Me._HSB_MP3 = New System.Windows.Forms.HScrollBar()
        Me._HSB_Notice = New System.Windows.Forms.HScrollBar()
        Me._HSB_Voice = New System.Windows.Forms.HScrollBar()
        Me._LB_File = New System.Windows.Forms.ListBox()
        Me._LB_Sel = New System.Windows.Forms.ListBox()
        Me._L_10 = New System.Windows.Forms.Label()
        Me._L_11 = New System.Windows.Forms.Label()
        Me._L_1_01 = New System.Windows.Forms.Label()
        Me._L_1_02 = New System.Windows.Forms.Label()
        Me._L_1_03 = New System.Windows.Forms.Label()
        Me._L_1_04 = New System.Windows.Forms.Label()
        Me._L_1_05 = New System.Windows.Forms.Label()
        Me._L_1_06 = New System.Windows.Forms.Label()
        Me._L_1_07 = New System.Windows.Forms.Label()
        Me._L_1_08 = New System.Windows.Forms.Label()
        Me._L_1_09 = New System.Windows.Forms.Label()
        Me._L_2_01 = New System.Windows.Forms.Label()
        Me._L_2_02 = New System.Windows.Forms.Label()
        Me._L_2_03 = New System.Windows.Forms.Label()
        Me._L_2_04 = New System.Windows.Forms.Label()
        Me._L_2_05 = New System.Windows.Forms.Label()
        Me._L_2_07 = New System.Windows.Forms.Label()
        Me._L_2_08 = New System.Windows.Forms.Label()
        Me._L_4_01 = New System.Windows.Forms.Label()
        Me._L_4_02 = New System.Windows.Forms.Label()
        Me._L_4_03 = New System.Windows.Forms.Label()
        Me._L_4_04 = New System.Windows.Forms.Label()
        Me._L_4_05 = New System.Windows.Forms.Label()
        Me._L_4_06 = New System.Windows.Forms.Label()
        Me._L_4_07 = New System.Windows.Forms.Label()
        Me._L_4_08 = New System.Windows.Forms.Label()
        Me._L_4_09 = New System.Windows.Forms.Label()
        Me._L_4_10 = New System.Windows.Forms.Label()
        Me._L_4_11 = New System.Windows.Forms.Label()
        Me._L_4_12 = New System.Windows.Forms.Label()
        Me._L_5_01 = New System.Windows.Forms.Label()
        Me._L_5_02 = New System.Windows.Forms.Label()
        Me._L_5_03 = New System.Windows.Forms.Label()
        Me._L_5_04 = New System.Windows.Forms.Label()
        Me._L_5_05 = New System.Windows.Forms.Label()
        Me._L_5_06 = New System.Windows.Forms.Label()
        Me._L_5_07 = New System.Windows.Forms.Label()
        Me._L_5_08 = New System.Windows.Forms.Label()
        Me._L_5_09 = New System.Windows.Forms.Label()
        Me._L_5_10 = New System.Windows.Forms.Label()
        Me._L_5_11 = New System.Windows.Forms.Label()
        Me._L_5_12 = New System.Windows.Forms.Label()
        Me._L_5_13 = New System.Windows.Forms.Label()
        Me._L_5_DBVer = New System.Windows.Forms.Label()
        Me._L_6_01 = New System.Windows.Forms.Label()
        Me._L_6_02 = New System.Windows.Forms.Label()
        Me._L_6_03 = New System.Windows.Forms.Label()
        Me._L_6_04 = New System.Windows.Forms.Label()
        Me._L_6_05 = New System.Windows.Forms.Label()
        Me._L_6_06 = New System.Windows.Forms.Label()
        Me._L_6_07 = New System.Windows.Forms.Label()
        Me._L_7_01 = New System.Windows.Forms.Label()
        Me._L_7_02 = New System.Windows.Forms.Label()
        Me._L_DBG = New System.Windows.Forms.Label()
        Me._L_Done = New System.Windows.Forms.Label()
        Me._L_MainPos = New System.Windows.Forms.Label()
        Me._L_Now_D = New System.Windows.Forms.Label()
        Me._L_Now_T = New System.Windows.Forms.Label()
        Me._L_Readme_Fnd = New System.Windows.Forms.Label()
        Me._L_Scale = New System.Windows.Forms.Label()
        Me._L_SrcDir = New System.Windows.Forms.Label()
        Me._L_Vol = New System.Windows.Forms.Label()
        Me._L_Vol_MP3 = New System.Windows.Forms.Label()
        Me._MI_01 = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_02 = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_03 = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_04 = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_05 = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_15 = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_20 = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_30 = New System.Windows.Forms.ToolStripMenuItem()
        Me._MI_60 = New System.Windows.Forms.ToolStripMenuItem()
        Me._OF_Dlg = New System.Windows.Forms.OpenFileDialog()
        Me._P = New System.Windows.Forms.Panel()
        Me._P_DftMemo = New System.Windows.Forms.Panel()
        Me._P_Hatch = New System.Windows.Forms.Panel()
        Me._P_HoliD = New System.Windows.Forms.Panel()
        Me._P_Intv = New System.Windows.Forms.Panel()
        Me._P_MP3Vol = New System.Windows.Forms.Panel()
        Me._P_ReadMe = New System.Windows.Forms.Panel()
        Me._P_SplD = New System.Windows.Forms.Panel()
        Me._P_Week_Task = New System.Windows.Forms.Panel()
        Me._RB_12H = New System.Windows.Forms.RadioButton()
        Me._RB_1H = New System.Windows.Forms.RadioButton()
        Me._RB_3H = New System.Windows.Forms.RadioButton()
        Me._RB_6H = New System.Windows.Forms.RadioButton()
        Me._RB_BaseWeekday_Task_Fri = New System.Windows.Forms.RadioButton()
        Me._RB_BaseWeekday_Task_Mon = New System.Windows.Forms.RadioButton()
        Me._RB_BaseWeekday_Task_Sat = New System.Windows.Forms.RadioButton()
        Me._RB_BaseWeekday_Task_Sun = New System.Windows.Forms.RadioButton()
        Me._RB_BaseWeekday_Task_Thu = New System.Windows.Forms.RadioButton()
        Me._RB_BaseWeekday_Task_Tue = New System.Windows.Forms.RadioButton()
        Me._RB_BaseWeekday_Task_Wed = New System.Windows.Forms.RadioButton()
        Me._RB_Dialog_Scd = New System.Windows.Forms.RadioButton()
        Me._RB_Dialog_Timer = New System.Windows.Forms.RadioButton()
        Me._RB_Dis_Spot = New System.Windows.Forms.RadioButton()
        Me._RB_Full_Scd = New System.Windows.Forms.RadioButton()
        Me._RB_Full_Timer = New System.Windows.Forms.RadioButton()
        Me._RB_Near_Trans = New System.Windows.Forms.RadioButton()
        Me._RB_None = New System.Windows.Forms.RadioButton()
        Me._RTB_Readme = New System.Windows.Forms.RichTextBox()
        Me._SC1 = New System.Windows.Forms.SplitContainer()
        Me._SC2 = New System.Windows.Forms.SplitContainer()
        Me._SC3 = New System.Windows.Forms.SplitContainer()
        Me._SC4 = New System.Windows.Forms.SplitContainer()
        Me._TB_Data_Task = New System.Windows.Forms.TextBox()
        Me._TB_DftMemo = New System.Windows.Forms.TextBox()
        Me._TB_HoliD = New System.Windows.Forms.TextBox()
        Me._TB_HolidayYear = New System.Windows.Forms.TextBox()
        Me._TB_Scd_Place = New System.Windows.Forms.TextBox()
        Me._TB_SplD = New System.Windows.Forms.TextBox()
        Me._TB_Start_Voice = New System.Windows.Forms.TextBox()
        Me._TB_Title_Intv = New System.Windows.Forms.TextBox()
        Me._TB_Title_Task = New System.Windows.Forms.TextBox()
        Me._TB_WeatherPlace = New System.Windows.Forms.TextBox()
        Me._TC = New System.Windows.Forms.TabControl()
        Me._TC_Message = New System.Windows.Forms.TabControl()
        Me._Tim_Fnd = New System.Windows.Forms.Timer(Me.components)
        Me._Tim_Now = New System.Windows.Forms.Timer(Me.components)
        Me._TP_DftMemo = New System.Windows.Forms.TabPage()
        Me._TP_HoliD = New System.Windows.Forms.TabPage()
        Me._TP_Intv = New System.Windows.Forms.TabPage()
        Me._TP_Other = New System.Windows.Forms.TabPage()
        Me._TP_PlayList = New System.Windows.Forms.TabPage()
        Me._TP_Readme = New System.Windows.Forms.TabPage()
        Me._TP_Scd = New System.Windows.Forms.TabPage()
        Me._TP_SplD = New System.Windows.Forms.TabPage()
        Me._TP_Style = New System.Windows.Forms.TabPage()
        Me._TP_Style2 = New System.Windows.Forms.TabPage()
        Me._TP_Task = New System.Windows.Forms.TabPage()
        Me._TP_Timer = New System.Windows.Forms.TabPage()
        Me._TrB_Scale = New System.Windows.Forms.TrackBar()
        Me._TT = New System.Windows.Forms.ToolTip(Me.components)
        Me._TV1 = New OzDirTV.OzDirTreeView()
        Me._UD_Cal_Opa = New OzUD.OzUD()
        Me._UD_ConfTime = New OzUD.OzUD()
        Me._UD_Delay = New OzUD.OzUD()
        Me._UD_Dft_Intv = New OzUD.OzUD()
        Me._UD_DspTim_Msg_Scd = New OzUD.OzUD()
        Me._UD_DspTim_Msg_Timer = New OzUD.OzUD()
        Me._UD_ET_Intv = New OzUD.OzUD()
        Me._UD_Fix_Timer = New OzUD.OzUD()
        Me._UD_Intv = New OzUD.OzUD()
        Me._UD_Max_Alarm = New OzUD.OzUD()
        Me._UD_Max_Play = New OzUD.OzUD()
        Me._UD_ModH = New OzUD.OzUD()
        Me._UD_ModV = New OzUD.OzUD()
        Me._UD_OverTime = New OzUD.OzUD()
        Me._UD_RqOffset = New OzUD.OzUD()
        Me._UD_Size_Date = New OzUD.OzUD()
        Me._UD_Size_Msg_Scd = New OzUD.OzUD()
        Me._UD_Size_Msg_Timer = New OzUD.OzUD()
        Me._UD_Size_Time = New OzUD.OzUD()
        Me._UD_Size_Weather = New OzUD.OzUD()
        Me._UD_Speed_Msg_Scd = New OzUD.OzUD()
        Me._UD_Speed_Msg_Timer = New OzUD.OzUD()
        Me._UD_Spot_Size = New OzUD.OzUD()
        Me._UD_ST_Intv = New OzUD.OzUD()
        Me._UD_ST_Task = New OzUD.OzUD()
        Me._UD_TomScd = New OzUD.OzUD()
        CType(Me._TrB_Scale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._CMS_Intv.SuspendLayout()
        Me._GB_Alarm_Vol.SuspendLayout()
        Me._GB_BaseWeekday.SuspendLayout()
        Me._GB_Cal.SuspendLayout()
        Me._GB_Col.SuspendLayout()
        Me._GB_Date_Intv.SuspendLayout()
        Me._GB_Date_Lim_Intv.SuspendLayout()
        Me._GB_Date_Lim_Task.SuspendLayout()
        Me._GB_Date_Task.SuspendLayout()
        Me._GB_Gen.SuspendLayout()
        Me._GB_GrgY.SuspendLayout()
        Me._GB_Hatch.SuspendLayout()
        Me._GB_Intv.SuspendLayout()
        Me._GB_Jiho.SuspendLayout()
        Me._GB_Mark.SuspendLayout()
        Me._GB_Message.SuspendLayout()
        Me._GB_MP3.SuspendLayout()
        Me._GB_Notice.SuspendLayout()
        Me._GB_PosMod.SuspendLayout()
        Me._GB_Scd.SuspendLayout()
        Me._GB_Spot.SuspendLayout()
        Me._GB_Style_Date.SuspendLayout()
        Me._GB_Style_Msg_Scd.SuspendLayout()
        Me._GB_Style_Msg_Timer.SuspendLayout()
        Me._GB_Style_Time.SuspendLayout()
        Me._GB_Style_Weather.SuspendLayout()
        Me._GB_Task.SuspendLayout()
        Me._GB_Weather.SuspendLayout()
        Me._P.SuspendLayout()
        Me._P_DftMemo.SuspendLayout()
        Me._P_HoliD.SuspendLayout()
        Me._P_Intv.SuspendLayout()
        Me._P_MP3Vol.SuspendLayout()
        Me._P_ReadMe.SuspendLayout()
        Me._P_SplD.SuspendLayout()
        Me._P_Week_Task.SuspendLayout()
        Me._SC1.Panel1.SuspendLayout()
        Me._SC1.Panel2.SuspendLayout()
        Me._SC1.SuspendLayout()
        Me._SC2.Panel1.SuspendLayout()
        Me._SC2.Panel2.SuspendLayout()
        Me._SC2.SuspendLayout()
        Me._SC3.Panel1.SuspendLayout()
        Me._SC3.Panel2.SuspendLayout()
        Me._SC3.SuspendLayout()
        Me._SC4.Panel1.SuspendLayout()
        Me._SC4.Panel2.SuspendLayout()
        Me._SC4.SuspendLayout()
        Me._TC.SuspendLayout()
        Me._TC_Message.SuspendLayout()
        Me._TP_DftMemo.SuspendLayout()
        Me._TP_HoliD.SuspendLayout()
        Me._TP_Intv.SuspendLayout()
        Me._TP_Other.SuspendLayout()
        Me._TP_PlayList.SuspendLayout()
        Me._TP_Readme.SuspendLayout()
        Me._TP_Scd.SuspendLayout()
        Me._TP_SplD.SuspendLayout()
        Me._TP_Style.SuspendLayout()
        Me._TP_Style2.SuspendLayout()
        Me._TP_Task.SuspendLayout()
        Me._TP_Timer.SuspendLayout()
        Me.SuspendLayout()
        '
        '_B_Add_Item
        '
        Me._B_Add_Item.BackColor = System.Drawing.Color.LightYellow
        Me._B_Add_Item.ForeColor = System.Drawing.Color.Red
        Me._B_Add_Item.Location = New System.Drawing.Point(281, 4)
        Me._B_Add_Item.Name = "_B_Add_Item"
        Me._B_Add_Item.Size = New System.Drawing.Size(24, 21)
        Me._B_Add_Item.TabIndex = 9
        Me._B_Add_Item.Text = "▼"
        Me._TT.SetToolTip(Me._B_Add_Item, "プレイリストに追加")
        Me._B_Add_Item.UseVisualStyleBackColor = False
        '
        '_B_Cnl
        '
        Me._B_Cnl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Cnl.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Cnl.ForeColor = System.Drawing.Color.Black
        Me._B_Cnl.Location = New System.Drawing.Point(442, 3)
        Me._B_Cnl.Margin = New System.Windows.Forms.Padding(0)
        Me._B_Cnl.Name = "_B_Cnl"
        Me._B_Cnl.Size = New System.Drawing.Size(68, 28)
        Me._B_Cnl.TabIndex = 6
        Me._B_Cnl.Text = "閉じる"
        Me._B_Cnl.UseVisualStyleBackColor = True
        '
        '_B_Col_Border
        '
        Me._B_Col_Border.BackColor = System.Drawing.Color.Red
        Me._B_Col_Border.ForeColor = System.Drawing.Color.Maroon
        Me._B_Col_Border.Location = New System.Drawing.Point(10, 13)
        Me._B_Col_Border.Name = "_B_Col_Border"
        Me._B_Col_Border.Size = New System.Drawing.Size(68, 32)
        Me._B_Col_Border.TabIndex = 1
        Me._B_Col_Border.Text = "枠"
        Me._TT.SetToolTip(Me._B_Col_Border, "アナログの縁の色")
        Me._B_Col_Border.UseVisualStyleBackColor = False
        '
        '_B_Col_Center
        '
        Me._B_Col_Center.BackColor = System.Drawing.Color.DarkGray
        Me._B_Col_Center.ForeColor = System.Drawing.Color.Maroon
        Me._B_Col_Center.Location = New System.Drawing.Point(306, 13)
        Me._B_Col_Center.Name = "_B_Col_Center"
        Me._B_Col_Center.Size = New System.Drawing.Size(68, 32)
        Me._B_Col_Center.TabIndex = 5
        Me._B_Col_Center.Text = "センター"
        Me._TT.SetToolTip(Me._B_Col_Center, "アナログのセンターの丸の色")
        Me._B_Col_Center.UseVisualStyleBackColor = False
        '
        '_B_Col_Date
        '
        Me._B_Col_Date.BackColor = System.Drawing.Color.LightGray
        Me._B_Col_Date.ForeColor = System.Drawing.Color.Blue
        Me._B_Col_Date.Location = New System.Drawing.Point(10, 51)
        Me._B_Col_Date.Name = "_B_Col_Date"
        Me._B_Col_Date.Size = New System.Drawing.Size(68, 32)
        Me._B_Col_Date.TabIndex = 7
        Me._B_Col_Date.Text = "日付"
        Me._TT.SetToolTip(Me._B_Col_Date, "日付の文字の色")
        Me._B_Col_Date.UseVisualStyleBackColor = False
        '
        '_B_Col_Hatch_A_In
        '
        Me._B_Col_Hatch_A_In.BackColor = System.Drawing.Color.Black
        Me._B_Col_Hatch_A_In.Enabled = False
        Me._B_Col_Hatch_A_In.ForeColor = System.Drawing.Color.White
        Me._B_Col_Hatch_A_In.Location = New System.Drawing.Point(74, 10)
        Me._B_Col_Hatch_A_In.Name = "_B_Col_Hatch_A_In"
        Me._B_Col_Hatch_A_In.Size = New System.Drawing.Size(30, 20)
        Me._B_Col_Hatch_A_In.TabIndex = 2
        Me._B_Col_Hatch_A_In.Text = "内"
        Me._TT.SetToolTip(Me._B_Col_Hatch_A_In, "アナログのハッチングの色")
        Me._B_Col_Hatch_A_In.UseVisualStyleBackColor = False
        '
        '_B_Col_Hatch_A_Out
        '
        Me._B_Col_Hatch_A_Out.BackColor = System.Drawing.Color.Black
        Me._B_Col_Hatch_A_Out.Enabled = False
        Me._B_Col_Hatch_A_Out.ForeColor = System.Drawing.Color.White
        Me._B_Col_Hatch_A_Out.Location = New System.Drawing.Point(106, 10)
        Me._B_Col_Hatch_A_Out.Name = "_B_Col_Hatch_A_Out"
        Me._B_Col_Hatch_A_Out.Size = New System.Drawing.Size(30, 20)
        Me._B_Col_Hatch_A_Out.TabIndex = 3
        Me._B_Col_Hatch_A_Out.Text = "外"
        Me._TT.SetToolTip(Me._B_Col_Hatch_A_Out, "アナログのハッチングの色")
        Me._B_Col_Hatch_A_Out.UseVisualStyleBackColor = False
        '
        '_B_Col_Hatch_D_Btm
        '
        Me._B_Col_Hatch_D_Btm.BackColor = System.Drawing.Color.Black
        Me._B_Col_Hatch_D_Btm.Enabled = False
        Me._B_Col_Hatch_D_Btm.ForeColor = System.Drawing.Color.White
        Me._B_Col_Hatch_D_Btm.Location = New System.Drawing.Point(106, 51)
        Me._B_Col_Hatch_D_Btm.Name = "_B_Col_Hatch_D_Btm"
        Me._B_Col_Hatch_D_Btm.Size = New System.Drawing.Size(30, 20)
        Me._B_Col_Hatch_D_Btm.TabIndex = 7
        Me._B_Col_Hatch_D_Btm.Text = "下"
        Me._TT.SetToolTip(Me._B_Col_Hatch_D_Btm, "デジタルのハッチングの色")
        Me._B_Col_Hatch_D_Btm.UseVisualStyleBackColor = False
        '
        '_B_Col_Hatch_D_Top
        '
        Me._B_Col_Hatch_D_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me._B_Col_Hatch_D_Top.BackColor = System.Drawing.Color.Black
        Me._B_Col_Hatch_D_Top.Enabled = False
        Me._B_Col_Hatch_D_Top.ForeColor = System.Drawing.Color.White
        Me._B_Col_Hatch_D_Top.Location = New System.Drawing.Point(74, 51)
        Me._B_Col_Hatch_D_Top.Name = "_B_Col_Hatch_D_Top"
        Me._B_Col_Hatch_D_Top.Size = New System.Drawing.Size(30, 20)
        Me._B_Col_Hatch_D_Top.TabIndex = 6
        Me._B_Col_Hatch_D_Top.Text = "上"
        Me._TT.SetToolTip(Me._B_Col_Hatch_D_Top, "デジタルのハッチングの色")
        Me._B_Col_Hatch_D_Top.UseVisualStyleBackColor = False
        '
        '_B_Col_Long
        '
        Me._B_Col_Long.BackColor = System.Drawing.Color.LightGreen
        Me._B_Col_Long.ForeColor = System.Drawing.Color.Maroon
        Me._B_Col_Long.Location = New System.Drawing.Point(84, 13)
        Me._B_Col_Long.Name = "_B_Col_Long"
        Me._B_Col_Long.Size = New System.Drawing.Size(68, 32)
        Me._B_Col_Long.TabIndex = 2
        Me._B_Col_Long.Text = "長針"
        Me._TT.SetToolTip(Me._B_Col_Long, "長針の色")
        Me._B_Col_Long.UseVisualStyleBackColor = False
        '
        '_B_Col_Mark1
        '
        Me._B_Col_Mark1.BackColor = System.Drawing.Color.White
        Me._B_Col_Mark1.ForeColor = System.Drawing.Color.Maroon
        Me._B_Col_Mark1.Location = New System.Drawing.Point(232, 51)
        Me._B_Col_Mark1.Name = "_B_Col_Mark1"
        Me._B_Col_Mark1.Size = New System.Drawing.Size(68, 32)
        Me._B_Col_Mark1.TabIndex = 10
        Me._B_Col_Mark1.Text = "マーカー(1H)"
        Me._TT.SetToolTip(Me._B_Col_Mark1, "アナログの時刻マークの色")
        Me._B_Col_Mark1.UseVisualStyleBackColor = False
        '
        '_B_Col_Mark12
        '
        Me._B_Col_Mark12.BackColor = System.Drawing.Color.White
        Me._B_Col_Mark12.ForeColor = System.Drawing.Color.Maroon
        Me._B_Col_Mark12.Location = New System.Drawing.Point(10, 88)
        Me._B_Col_Mark12.Name = "_B_Col_Mark12"
        Me._B_Col_Mark12.Size = New System.Drawing.Size(68, 32)
        Me._B_Col_Mark12.TabIndex = 13
        Me._B_Col_Mark12.Text = "マーカー(12H)"
        Me._TT.SetToolTip(Me._B_Col_Mark12, "アナログの時刻マークの色")
        Me._B_Col_Mark12.UseVisualStyleBackColor = False
        '
        '_B_Col_Mark3
        '
        Me._B_Col_Mark3.BackColor = System.Drawing.Color.White
        Me._B_Col_Mark3.ForeColor = System.Drawing.Color.Maroon
        Me._B_Col_Mark3.Location = New System.Drawing.Point(306, 51)
        Me._B_Col_Mark3.Name = "_B_Col_Mark3"
        Me._B_Col_Mark3.Size = New System.Drawing.Size(68, 32)
        Me._B_Col_Mark3.TabIndex = 11
        Me._B_Col_Mark3.Text = "マーカー(3H)"
        Me._TT.SetToolTip(Me._B_Col_Mark3, "アナログの時刻マークの色")
        Me._B_Col_Mark3.UseVisualStyleBackColor = False
        '
        '_B_Col_Mark6
        '
        Me._B_Col_Mark6.BackColor = System.Drawing.Color.White
        Me._B_Col_Mark6.ForeColor = System.Drawing.Color.Maroon
        Me._B_Col_Mark6.Location = New System.Drawing.Point(380, 51)
        Me._B_Col_Mark6.Name = "_B_Col_Mark6"
        Me._B_Col_Mark6.Size = New System.Drawing.Size(68, 32)
        Me._B_Col_Mark6.TabIndex = 12
        Me._B_Col_Mark6.Text = "マーカー(6H)"
        Me._TT.SetToolTip(Me._B_Col_Mark6, "アナログの時刻マークの色")
        Me._B_Col_Mark6.UseVisualStyleBackColor = False
        '
        '_B_Col_Msg_Scd1
        '
        Me._B_Col_Msg_Scd1.BackColor = System.Drawing.Color.Black
        Me._B_Col_Msg_Scd1.Enabled = False
        Me._B_Col_Msg_Scd1.ForeColor = System.Drawing.Color.White
        Me._B_Col_Msg_Scd1.Location = New System.Drawing.Point(361, 4)
        Me._B_Col_Msg_Scd1.Name = "_B_Col_Msg_Scd1"
        Me._B_Col_Msg_Scd1.Size = New System.Drawing.Size(55, 24)
        Me._B_Col_Msg_Scd1.TabIndex = 7
        Me._B_Col_Msg_Scd1.Text = "文字色"
        Me._TT.SetToolTip(Me._B_Col_Msg_Scd1, "メッセージの文字色")
        Me._B_Col_Msg_Scd1.UseVisualStyleBackColor = False
        '
        '_B_Col_Msg_Scd2
        '
        Me._B_Col_Msg_Scd2.BackColor = System.Drawing.Color.Black
        Me._B_Col_Msg_Scd2.Enabled = False
        Me._B_Col_Msg_Scd2.ForeColor = System.Drawing.Color.White
        Me._B_Col_Msg_Scd2.Location = New System.Drawing.Point(416, 4)
        Me._B_Col_Msg_Scd2.Name = "_B_Col_Msg_Scd2"
        Me._B_Col_Msg_Scd2.Size = New System.Drawing.Size(55, 24)
        Me._B_Col_Msg_Scd2.TabIndex = 8
        Me._B_Col_Msg_Scd2.Text = "文字色"
        Me._TT.SetToolTip(Me._B_Col_Msg_Scd2, "メッセージの文字色")
        Me._B_Col_Msg_Scd2.UseVisualStyleBackColor = False
        '
        '_B_Col_Msg_Timer1
        '
        Me._B_Col_Msg_Timer1.BackColor = System.Drawing.Color.Black
        Me._B_Col_Msg_Timer1.Enabled = False
        Me._B_Col_Msg_Timer1.ForeColor = System.Drawing.Color.White
        Me._B_Col_Msg_Timer1.Location = New System.Drawing.Point(361, 4)
        Me._B_Col_Msg_Timer1.Name = "_B_Col_Msg_Timer1"
        Me._B_Col_Msg_Timer1.Size = New System.Drawing.Size(55, 24)
        Me._B_Col_Msg_Timer1.TabIndex = 7
        Me._B_Col_Msg_Timer1.Text = "文字色"
        Me._TT.SetToolTip(Me._B_Col_Msg_Timer1, "メッセージの文字色")
        Me._B_Col_Msg_Timer1.UseVisualStyleBackColor = False
        '
        '_B_Col_Msg_Timer2
        '
        Me._B_Col_Msg_Timer2.BackColor = System.Drawing.Color.Black
        Me._B_Col_Msg_Timer2.Enabled = False
        Me._B_Col_Msg_Timer2.ForeColor = System.Drawing.Color.White
        Me._B_Col_Msg_Timer2.Location = New System.Drawing.Point(416, 4)
        Me._B_Col_Msg_Timer2.Name = "_B_Col_Msg_Timer2"
        Me._B_Col_Msg_Timer2.Size = New System.Drawing.Size(55, 24)
        Me._B_Col_Msg_Timer2.TabIndex = 8
        Me._B_Col_Msg_Timer2.Text = "文字色"
        Me._TT.SetToolTip(Me._B_Col_Msg_Timer2, "メッセージの文字色")
        Me._B_Col_Msg_Timer2.UseVisualStyleBackColor = False
        '
        '_B_Col_Sec
        '
        Me._B_Col_Sec.BackColor = System.Drawing.Color.Yellow
        Me._B_Col_Sec.ForeColor = System.Drawing.Color.Maroon
        Me._B_Col_Sec.Location = New System.Drawing.Point(232, 13)
        Me._B_Col_Sec.Name = "_B_Col_Sec"
        Me._B_Col_Sec.Size = New System.Drawing.Size(68, 32)
        Me._B_Col_Sec.TabIndex = 4
        Me._B_Col_Sec.Text = "秒針"
        Me._TT.SetToolTip(Me._B_Col_Sec, "秒針の色")
        Me._B_Col_Sec.UseVisualStyleBackColor = False
        '
        '_B_Col_Shadow
        '
        Me._B_Col_Shadow.BackColor = System.Drawing.Color.Black
        Me._B_Col_Shadow.ForeColor = System.Drawing.Color.White
        Me._B_Col_Shadow.Location = New System.Drawing.Point(380, 13)
        Me._B_Col_Shadow.Name = "_B_Col_Shadow"
        Me._B_Col_Shadow.Size = New System.Drawing.Size(68, 32)
        Me._B_Col_Shadow.TabIndex = 6
        Me._B_Col_Shadow.Text = "縁"
        Me._TT.SetToolTip(Me._B_Col_Shadow, "デジタルの文字の縁取りの色")
        Me._B_Col_Shadow.UseVisualStyleBackColor = False
        '
        '_B_Col_Short
        '
        Me._B_Col_Short.BackColor = System.Drawing.Color.Cyan
        Me._B_Col_Short.ForeColor = System.Drawing.Color.Maroon
        Me._B_Col_Short.Location = New System.Drawing.Point(158, 13)
        Me._B_Col_Short.Name = "_B_Col_Short"
        Me._B_Col_Short.Size = New System.Drawing.Size(68, 32)
        Me._B_Col_Short.TabIndex = 3
        Me._B_Col_Short.Text = "短針"
        Me._TT.SetToolTip(Me._B_Col_Short, "短針の色")
        Me._B_Col_Short.UseVisualStyleBackColor = False
        '
        '_B_Col_Time
        '
        Me._B_Col_Time.BackColor = System.Drawing.Color.LightGray
        Me._B_Col_Time.ForeColor = System.Drawing.Color.Blue
        Me._B_Col_Time.Location = New System.Drawing.Point(84, 51)
        Me._B_Col_Time.Name = "_B_Col_Time"
        Me._B_Col_Time.Size = New System.Drawing.Size(68, 32)
        Me._B_Col_Time.TabIndex = 8
        Me._B_Col_Time.Text = "時刻"
        Me._TT.SetToolTip(Me._B_Col_Time, "時刻の文字の色")
        Me._B_Col_Time.UseVisualStyleBackColor = False
        '
        '_B_Col_Weather
        '
        Me._B_Col_Weather.BackColor = System.Drawing.Color.LightGray
        Me._B_Col_Weather.ForeColor = System.Drawing.Color.Blue
        Me._B_Col_Weather.Location = New System.Drawing.Point(158, 51)
        Me._B_Col_Weather.Name = "_B_Col_Weather"
        Me._B_Col_Weather.Size = New System.Drawing.Size(68, 32)
        Me._B_Col_Weather.TabIndex = 9
        Me._B_Col_Weather.Text = "天気"
        Me._TT.SetToolTip(Me._B_Col_Weather, "天気の文字の色")
        Me._B_Col_Weather.UseVisualStyleBackColor = False
        '
        '_B_Del_Intv
        '
        Me._B_Del_Intv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._B_Del_Intv.BackColor = System.Drawing.SystemColors.Control
        Me._B_Del_Intv.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Del_Intv.ForeColor = System.Drawing.Color.Black
        Me._B_Del_Intv.Location = New System.Drawing.Point(74, 183)
        Me._B_Del_Intv.Name = "_B_Del_Intv"
        Me._B_Del_Intv.Size = New System.Drawing.Size(62, 29)
        Me._B_Del_Intv.TabIndex = 11
        Me._B_Del_Intv.Text = "削除"
        Me._TT.SetToolTip(Me._B_Del_Intv, "インターバルセットから除去")
        Me._B_Del_Intv.UseVisualStyleBackColor = False
        '
        '_B_Del_Task
        '
        Me._B_Del_Task.BackColor = System.Drawing.SystemColors.Control
        Me._B_Del_Task.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Del_Task.Location = New System.Drawing.Point(441, 253)
        Me._B_Del_Task.Name = "_B_Del_Task"
        Me._B_Del_Task.Size = New System.Drawing.Size(50, 24)
        Me._B_Del_Task.TabIndex = 12
        Me._B_Del_Task.TabStop = False
        Me._B_Del_Task.Text = "削除"
        Me._TT.SetToolTip(Me._B_Del_Task, "アラームセットから除去")
        Me._B_Del_Task.UseVisualStyleBackColor = False
        '
        '_B_Folder_Act_Task
        '
        Me._B_Folder_Act_Task.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Folder_Act_Task.BackColor = System.Drawing.Color.LightGray
        Me._B_Folder_Act_Task.Enabled = False
        Me._B_Folder_Act_Task.Location = New System.Drawing.Point(229, 255)
        Me._B_Folder_Act_Task.Name = "_B_Folder_Act_Task"
        Me._B_Folder_Act_Task.Size = New System.Drawing.Size(21, 21)
        Me._B_Folder_Act_Task.TabIndex = 10
        Me._B_Folder_Act_Task.Text = "・"
        Me._TT.SetToolTip(Me._B_Folder_Act_Task, "ファイル選択ダイアログ")
        Me._B_Folder_Act_Task.UseVisualStyleBackColor = False
        '
        '_B_OK
        '
        Me._B_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_OK.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_OK.ForeColor = System.Drawing.Color.Red
        Me._B_OK.Location = New System.Drawing.Point(370, 3)
        Me._B_OK.Margin = New System.Windows.Forms.Padding(0)
        Me._B_OK.Name = "_B_OK"
        Me._B_OK.Size = New System.Drawing.Size(68, 28)
        Me._B_OK.TabIndex = 5
        Me._B_OK.Text = "OK"
        Me._B_OK.UseVisualStyleBackColor = True
        '
        '_B_OK_DftMemo
        '
        Me._B_OK_DftMemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._B_OK_DftMemo.BackColor = System.Drawing.SystemColors.Control
        Me._B_OK_DftMemo.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_OK_DftMemo.ForeColor = System.Drawing.Color.Red
        Me._B_OK_DftMemo.Location = New System.Drawing.Point(440, 5)
        Me._B_OK_DftMemo.Name = "_B_OK_DftMemo"
        Me._B_OK_DftMemo.Size = New System.Drawing.Size(62, 29)
        Me._B_OK_DftMemo.TabIndex = 12
        Me._B_OK_DftMemo.Text = "更新"
        Me._B_OK_DftMemo.UseVisualStyleBackColor = False
        '
        '_B_OK_HoliD
        '
        Me._B_OK_HoliD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._B_OK_HoliD.BackColor = System.Drawing.SystemColors.Control
        Me._B_OK_HoliD.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_OK_HoliD.ForeColor = System.Drawing.Color.Red
        Me._B_OK_HoliD.Location = New System.Drawing.Point(442, 5)
        Me._B_OK_HoliD.Name = "_B_OK_HoliD"
        Me._B_OK_HoliD.Size = New System.Drawing.Size(62, 29)
        Me._B_OK_HoliD.TabIndex = 12
        Me._B_OK_HoliD.Text = "更新"
        Me._B_OK_HoliD.UseVisualStyleBackColor = False
        '
        '_B_OK_SplD
        '
        Me._B_OK_SplD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._B_OK_SplD.BackColor = System.Drawing.SystemColors.Control
        Me._B_OK_SplD.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_OK_SplD.ForeColor = System.Drawing.Color.Red
        Me._B_OK_SplD.Location = New System.Drawing.Point(444, 5)
        Me._B_OK_SplD.Name = "_B_OK_SplD"
        Me._B_OK_SplD.Size = New System.Drawing.Size(62, 29)
        Me._B_OK_SplD.TabIndex = 11
        Me._B_OK_SplD.Text = "更新"
        Me._B_OK_SplD.UseVisualStyleBackColor = False
        '
        '_B_Play_Down
        '
        Me._B_Play_Down.BackColor = System.Drawing.Color.LightCyan
        Me._B_Play_Down.Location = New System.Drawing.Point(120, 4)
        Me._B_Play_Down.Name = "_B_Play_Down"
        Me._B_Play_Down.Size = New System.Drawing.Size(56, 21)
        Me._B_Play_Down.TabIndex = 6
        Me._B_Play_Down.Text = "↓再生"
        Me._B_Play_Down.UseVisualStyleBackColor = False
        '
        '_B_Play_Up
        '
        Me._B_Play_Up.BackColor = System.Drawing.Color.LightYellow
        Me._B_Play_Up.Location = New System.Drawing.Point(61, 4)
        Me._B_Play_Up.Name = "_B_Play_Up"
        Me._B_Play_Up.Size = New System.Drawing.Size(56, 21)
        Me._B_Play_Up.TabIndex = 5
        Me._B_Play_Up.Text = "↑再生"
        Me._B_Play_Up.UseVisualStyleBackColor = False
        '
        '_B_ReMake
        '
        Me._B_ReMake.BackColor = System.Drawing.Color.LightCyan
        Me._B_ReMake.Location = New System.Drawing.Point(2, 4)
        Me._B_ReMake.Name = "_B_ReMake"
        Me._B_ReMake.Size = New System.Drawing.Size(56, 21)
        Me._B_ReMake.TabIndex = 4
        Me._B_ReMake.Text = "再読込"
        Me._TT.SetToolTip(Me._B_ReMake, "プレイリスト再読み込み")
        Me._B_ReMake.UseVisualStyleBackColor = False
        '
        '_B_Remove_Item
        '
        Me._B_Remove_Item.BackColor = System.Drawing.Color.LightCyan
        Me._B_Remove_Item.Location = New System.Drawing.Point(308, 4)
        Me._B_Remove_Item.Name = "_B_Remove_Item"
        Me._B_Remove_Item.Size = New System.Drawing.Size(24, 21)
        Me._B_Remove_Item.TabIndex = 10
        Me._B_Remove_Item.Text = "▲"
        Me._TT.SetToolTip(Me._B_Remove_Item, "プレイリストから除去")
        Me._B_Remove_Item.UseVisualStyleBackColor = False
        '
        '_B_Scd_Place
        '
        Me._B_Scd_Place.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Scd_Place.BackColor = System.Drawing.SystemColors.Control
        Me._B_Scd_Place.Enabled = False
        Me._B_Scd_Place.Location = New System.Drawing.Point(400, 5)
        Me._B_Scd_Place.Name = "_B_Scd_Place"
        Me._B_Scd_Place.Size = New System.Drawing.Size(45, 24)
        Me._B_Scd_Place.TabIndex = 4
        Me._B_Scd_Place.Text = "場所"
        Me._TT.SetToolTip(Me._B_Scd_Place, "予定データの場所")
        Me._B_Scd_Place.UseVisualStyleBackColor = False
        '
        '_B_Sel_All
        '
        Me._B_Sel_All.BackColor = System.Drawing.Color.LightYellow
        Me._B_Sel_All.Location = New System.Drawing.Point(222, 4)
        Me._B_Sel_All.Name = "_B_Sel_All"
        Me._B_Sel_All.Size = New System.Drawing.Size(56, 21)
        Me._B_Sel_All.TabIndex = 8
        Me._B_Sel_All.Text = "全選択"
        Me._TT.SetToolTip(Me._B_Sel_All, "元ファイルリスト全選択")
        Me._B_Sel_All.UseVisualStyleBackColor = False
        '
        '_B_Srch_Nxt
        '
        Me._B_Srch_Nxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Srch_Nxt.BackColor = System.Drawing.SystemColors.Control
        Me._B_Srch_Nxt.ForeColor = System.Drawing.Color.Red
        Me._B_Srch_Nxt.Location = New System.Drawing.Point(453, 8)
        Me._B_Srch_Nxt.Name = "_B_Srch_Nxt"
        Me._B_Srch_Nxt.Size = New System.Drawing.Size(24, 24)
        Me._B_Srch_Nxt.TabIndex = 11
        Me._B_Srch_Nxt.Text = "▼"
        Me._TT.SetToolTip(Me._B_Srch_Nxt, "次")
        Me._B_Srch_Nxt.UseVisualStyleBackColor = False
        '
        '_B_Srch_Prv
        '
        Me._B_Srch_Prv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Srch_Prv.BackColor = System.Drawing.SystemColors.Control
        Me._B_Srch_Prv.Location = New System.Drawing.Point(480, 8)
        Me._B_Srch_Prv.Name = "_B_Srch_Prv"
        Me._B_Srch_Prv.Size = New System.Drawing.Size(24, 24)
        Me._B_Srch_Prv.TabIndex = 12
        Me._B_Srch_Prv.Text = "▲"
        Me._TT.SetToolTip(Me._B_Srch_Prv, "前")
        Me._B_Srch_Prv.UseVisualStyleBackColor = False
        '
        '_B_Stop_Play
        '
        Me._B_Stop_Play.Location = New System.Drawing.Point(179, 4)
        Me._B_Stop_Play.Name = "_B_Stop_Play"
        Me._B_Stop_Play.Size = New System.Drawing.Size(40, 21)
        Me._B_Stop_Play.TabIndex = 7
        Me._B_Stop_Play.Text = "停止"
        '
        '_B_Test_Alarm1
        '
        Me._B_Test_Alarm1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Test_Alarm1.AutoSize = True
        Me._B_Test_Alarm1.BackColor = System.Drawing.SystemColors.Control
        Me._B_Test_Alarm1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Test_Alarm1.ForeColor = System.Drawing.Color.Black
        Me._B_Test_Alarm1.Location = New System.Drawing.Point(298, 13)
        Me._B_Test_Alarm1.Name = "_B_Test_Alarm1"
        Me._B_Test_Alarm1.Size = New System.Drawing.Size(63, 22)
        Me._B_Test_Alarm1.TabIndex = 2
        Me._B_Test_Alarm1.TabStop = False
        Me._B_Test_Alarm1.Text = "テスト 00"
        Me._TT.SetToolTip(Me._B_Test_Alarm1, "アラーム音テスト")
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub

End Class
