' Declares the state of FormOpt, a partial class derived from the Windows Forms Form: the option
' dialog's controls, common dialogs and timers, plus private flags, integer fields and drawing
' objects. No methods appear here. Control flows through event handlers that attach to the
' WithEvents fields with Handles clauses, and through the Boolean and Integer fields those
' handlers share. Every field starts at its type's default (Nothing, False or 0) until code
' assigns it. A control must therefore be created before any handler touches it, or the access
' raises a NullReferenceException.
Imports OzCalendar
Imports Microsoft.Win32
Imports Microsoft.VisualBasic


Partial Public Class FormOpt
	Inherits System.Windows.Forms.Form

#Region "　フィールド　"

	' ****************************************************************************
	'  フィールド　宣言
	' ****************************************************************************

	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' Because the field is declared WithEvents, a Handles clause naming it receives the button's
	''' events. Assigning a different Button to the field later detaches those handlers from the old
	''' instance and attaches them to the new one. The same holds for every WithEvents field below.
	''' </summary>
	Friend WithEvents _B_Test_Notice As System.Windows.Forms.Button
	Friend WithEvents _B_Test_Voice As System.Windows.Forms.Button
	''' <summary>
	''' Friend access lets any code in the same assembly reach these controls, not only FormOpt
	''' itself.
	''' </summary>
	Friend WithEvents _B_Upd_Intv As System.Windows.Forms.Button
	Friend WithEvents _B_Upd_PlayList As System.Windows.Forms.Button
	Friend WithEvents _B_Upd_Task As System.Windows.Forms.Button
	Friend WithEvents _CbBx_Act_Task As ComboBoxEx
	Friend WithEvents _CbBx_Font_Date As System.Windows.Forms.ComboBox
	Friend WithEvents _CbBx_Font_Msg_Scd As System.Windows.Forms.ComboBox
	Friend WithEvents _CbBx_Font_Msg_Timer As System.Windows.Forms.ComboBox
	Friend WithEvents _CbBx_Font_Time As System.Windows.Forms.ComboBox
	Friend WithEvents _CbBx_Font_Weather As System.Windows.Forms.ComboBox
	Friend WithEvents _CbBx_ModItem As System.Windows.Forms.ComboBox
	''' <summary>
	''' The numbered check boxes form two parallel series, _Intv and _Task, numbered 01 to 20, which
	''' gives 40 controls. The two-digit zero padding keeps text order equal to numeric order, so 02
	''' sorts before 10 rather than after it.
	''' </summary>
	Friend WithEvents _ChkB_01_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_01_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_02_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_02_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_03_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_03_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_04_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_04_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_05_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_05_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_06_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_06_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_07_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_07_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_08_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_08_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_09_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_09_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_10_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_10_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_11_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_11_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_12_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_12_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_13_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_13_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_14_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_14_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_15_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_15_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_16_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_16_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_17_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_17_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_18_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_18_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_19_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_19_Task As System.Windows.Forms.CheckBox
	''' <summary>
	''' The declarations are in ordinal name order. That is why this box sits between 19 and 20:
	''' "19" sorts before "1L" because the character 9 precedes L, and "1L" sorts before "20". It is
	''' not part of the numbered series.
	''' </summary>
	Friend WithEvents _ChkB_1Line As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_20_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_20_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Follow As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Gen As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_GenJ As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_GradHatch_A As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_GradHatch_D As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_GradMsg_Scd As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_GradMsg_Timer As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_H24D As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_H24V As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Hatch As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Hatch_A As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Hatch_D As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Hiber As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Holiday_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Holiday_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Ita_Date As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Ita_Msg_Scd As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Ita_Msg_Timer As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Ita_Time As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Ita_Weather As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_LastDay_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_LastDay_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Limit As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Message_Voice As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Mute As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Notice As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Notice_At0 As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_NumOnly As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_OvrCnt As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Rand_Play As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_REdge As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Reload As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_RqJPHdr As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_RqOffset As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Scd As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_ScdOver As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Second As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Spot As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Start_Voice As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_SunD_Start As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_TimeOnly As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Tray As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Voice As System.Windows.Forms.CheckBox
	''' <summary>
	''' There are five boxes here, W1 through W5. Each is a separate CheckBox, so any number of them
	''' can be checked at once.
	''' </summary>
	Friend WithEvents _ChkB_W1 As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_W2 As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_W3 As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_W4 As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_W5 As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Weather As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Weather_Next As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Weekday_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Weekday_Task As System.Windows.Forms.CheckBox
	''' <summary>
	''' Y2 and Y4 precede the Y_1 to Y_7 pairs only because the character 2 sorts before the
	''' underscore. The pairs that follow give seven _Intv boxes and seven _Task boxes.
	''' </summary>
	Friend WithEvents _ChkB_Y2 As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Y4 As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Y_1_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Y_1_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Y_2_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Y_2_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Y_3_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Y_3_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Y_4_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Y_4_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Y_5_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Y_5_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Y_6_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Y_6_Task As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Y_7_Intv As System.Windows.Forms.CheckBox
	Friend WithEvents _ChkB_Y_7_Task As System.Windows.Forms.CheckBox
	''' <summary>
	''' A GroupBox passes its Enabled and Visible state to its child controls. Turning one of these
	''' off greys out or hides everything inside it without touching each child.
	''' </summary>
	Friend WithEvents _GB_Alarm_Vol As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_BaseWeekday As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Cal As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Col As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Date_Intv As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Date_Lim_Intv As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Date_Lim_Task As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Date_Task As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Gen As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_GrgY As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Jiho As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Mark As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Message As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_MP3 As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Notice As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_PosMod As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Scd As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Spot As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Style_Date As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Style_Msg_Scd As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Style_Msg_Timer As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Style_Time As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Style_Weather As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Task As System.Windows.Forms.GroupBox
	Friend WithEvents _GB_Weather As System.Windows.Forms.GroupBox
	''' <summary>
	''' For an HScrollBar, user scrolling can only reach Maximum minus LargeChange plus 1. With the
	''' defaults (Minimum 0, Maximum 100, LargeChange 10), dragging stops at 91, while code can
	''' still set Value to 100 directly.
	''' </summary>
	Friend WithEvents _HSB_Alarm1 As System.Windows.Forms.HScrollBar
	Friend WithEvents _HSB_Alarm2 As System.Windows.Forms.HScrollBar
	Friend WithEvents _HSB_MP3 As System.Windows.Forms.HScrollBar
	Friend WithEvents _HSB_Notice As System.Windows.Forms.HScrollBar
	Friend WithEvents _HSB_Voice As System.Windows.Forms.HScrollBar
	Friend WithEvents _LB_File As System.Windows.Forms.ListBox
	Friend WithEvents _LB_Sel As System.Windows.Forms.ListBox
	Friend WithEvents _P_HoliD As System.Windows.Forms.Panel
	Friend WithEvents _P_MP3Vol As System.Windows.Forms.Panel
	Friend WithEvents _P_ReadMe As System.Windows.Forms.Panel
	Friend WithEvents _P_SplD As System.Windows.Forms.Panel
	Friend WithEvents _P_Week_Task As System.Windows.Forms.Panel
	''' <summary>
	''' RadioButtons that share a parent container clear one another automatically when one is
	''' checked. Which buttons exclude each other therefore depends on their parents, not on these
	''' declarations.
	''' </summary>
	Friend WithEvents _RB_12H As System.Windows.Forms.RadioButton
	Friend WithEvents _RB_1H As System.Windows.Forms.RadioButton
	Friend WithEvents _RB_3H As System.Windows.Forms.RadioButton
	Friend WithEvents _RB_6H As System.Windows.Forms.RadioButton
	''' <summary>
	''' There are seven weekday radio buttons, listed in name order rather than weekday order. A
	''' loop over them in declaration order would visit Fri, Mon, Sat, Sun, Thu, Tue, Wed.
	''' </summary>
	Friend WithEvents _RB_BaseWeekday_Task_Fri As System.Windows.Forms.RadioButton
	Friend WithEvents _RB_BaseWeekday_Task_Mon As System.Windows.Forms.RadioButton
	Friend WithEvents _RB_BaseWeekday_Task_Sat As System.Windows.Forms.RadioButton
	Friend WithEvents _RB_BaseWeekday_Task_Sun As System.Windows.Forms.RadioButton
	Friend WithEvents _RB_BaseWeekday_Task_Thu As System.Windows.Forms.RadioButton
	Friend WithEvents _RB_BaseWeekday_Task_Tue As System.Windows.Forms.RadioButton
	Friend WithEvents _RB_BaseWeekday_Task_Wed As System.Windows.Forms.RadioButton
	Friend WithEvents _RB_Dialog_Scd As System.Windows.Forms.RadioButton
	Friend WithEvents _RB_Dialog_Timer As System.Windows.Forms.RadioButton
	Friend WithEvents _RB_Dis_Spot As System.Windows.Forms.RadioButton
	Friend WithEvents _RB_Full_Scd As System.Windows.Forms.RadioButton
	Friend WithEvents _RB_Full_Timer As System.Windows.Forms.RadioButton
	Friend WithEvents _RB_Near_Trans As System.Windows.Forms.RadioButton
	Friend WithEvents _RB_None As System.Windows.Forms.RadioButton
	''' <summary>
	''' A RichTextBox holds formatted text, which can be loaded from a file or a stream with
	''' LoadFile.
	''' </summary>
	Friend WithEvents _RTB_Readme As System.Windows.Forms.RichTextBox
	''' <summary>
	''' There are four split containers. Each has Panel1 and Panel2, and SplitterDistance moves the
	''' boundary between them.
	''' </summary>
	Friend WithEvents _SC1 As System.Windows.Forms.SplitContainer
	Friend WithEvents _SC2 As System.Windows.Forms.SplitContainer
	Friend WithEvents _SC3 As System.Windows.Forms.SplitContainer
	Friend WithEvents _SC4 As System.Windows.Forms.SplitContainer
	Friend WithEvents _TB_Data_Task As System.Windows.Forms.TextBox
	Friend WithEvents _TB_DftMemo As System.Windows.Forms.TextBox
	Friend WithEvents _TB_HoliD As System.Windows.Forms.TextBox
	Friend WithEvents _TB_HolidayYear As System.Windows.Forms.TextBox
	Friend WithEvents _TB_Scd_Place As System.Windows.Forms.TextBox
	Friend WithEvents _TB_SplD As System.Windows.Forms.TextBox
	Friend WithEvents _TB_Start_Voice As System.Windows.Forms.TextBox
	Friend WithEvents _TB_Title_Task As System.Windows.Forms.TextBox
	Friend WithEvents _TB_WeatherPlace As System.Windows.Forms.TextBox
	''' <summary>
	''' Two TabControls are declared. SelectedIndex on either is -1 only while it has no pages.
	''' </summary>
	Friend WithEvents _TC As System.Windows.Forms.TabControl
	Friend WithEvents _TC_Message As System.Windows.Forms.TabControl
	''' <summary>
	''' A System.Windows.Forms.Timer raises Tick on the UI thread, so its handlers can touch
	''' controls directly. It is disabled until Enabled is set or Start is called, and its Interval
	''' is in milliseconds.
	''' </summary>
	Friend WithEvents _Tim_Fnd As System.Windows.Forms.Timer
	Friend WithEvents _Tim_Now As System.Windows.Forms.Timer
	Friend WithEvents _TP_DftMemo As System.Windows.Forms.TabPage
	Friend WithEvents _TP_HoliD As System.Windows.Forms.TabPage
	Friend WithEvents _TP_Other As System.Windows.Forms.TabPage
	Friend WithEvents _TP_PlayList As System.Windows.Forms.TabPage
	Friend WithEvents _TP_Readme As System.Windows.Forms.TabPage
	Friend WithEvents _TP_Scd As System.Windows.Forms.TabPage
	Friend WithEvents _TP_SplD As System.Windows.Forms.TabPage
	Friend WithEvents _TP_Style As System.Windows.Forms.TabPage
	Friend WithEvents _TP_Style2 As System.Windows.Forms.TabPage
	Friend WithEvents _TP_Task As System.Windows.Forms.TabPage

#Region "オプションフォーム非連動 フィールド"

	''' <summary>
	''' A ContextMenuStrip appears when its Show method is called, or when it is assigned to a
	''' control's ContextMenuStrip property and the user right-clicks that control.
	''' </summary>
	Friend WithEvents _CMS_Intv As ContextMenuStrip
	Friend WithEvents _GB_Intv As System.Windows.Forms.GroupBox
	Friend WithEvents _P_Intv As System.Windows.Forms.Panel
	Friend WithEvents _TB_Title_Intv As System.Windows.Forms.TextBox
	Friend WithEvents _TP_Intv As System.Windows.Forms.TabPage

	''' <summary>
	''' A ComboBox reports SelectedIndex -1 when no item is selected. Handlers that index a list
	''' with it need to allow for that value.
	''' </summary>
	Friend WithEvents _CbBx_Task_Set As System.Windows.Forms.ComboBox
	Friend WithEvents _CbBx_Intv_Set As System.Windows.Forms.ComboBox

	''' <summary>
	''' These four Booleans, like every Boolean field here, stay False until assigned. As fields
	''' they keep their value between event calls for as long as the form instance lives.
	''' </summary>
	Private _HoldIntv As Boolean
	Private _HoldTask As Boolean
	Private _NoWork As Boolean
	Private _DropURL As Boolean

#End Region '//////////////////////////////////////// オプションフォーム非連動 フィールド ////

	''' <summary>
	''' The field starts False, not True, so any first-time logic keyed on it depends on an explicit
	''' assignment.
	''' </summary>
	Private _First As Boolean

	''' <summary>
	''' This combo box is declared apart from the sorted block above, but it is wired the same way
	''' through WithEvents.
	''' </summary>
	Friend WithEvents _CbBx_Serch As System.Windows.Forms.ComboBox
	Friend WithEvents _GB_Hatch As System.Windows.Forms.GroupBox
	Friend WithEvents _CbBx_Hatch As System.Windows.Forms.ComboBox
	''' <summary>
	''' Both flags persist between events and start False.
	''' </summary>
	Private _Nop As Boolean
	Private _HSBHold As Boolean

#End Region '//////////////////////////////////////////////////////////　フィールド　宣言

	''' <summary>
	''' The field is declared without WithEvents, so no Handles clause can target this TextBox. Its
	''' events can only be wired with AddHandler, and reassigning it moves no handlers.
	''' </summary>
	Private _RqStr As Windows.Forms.TextBox
	''' <summary>
	''' These integers start at 0. If one is used as a list index before it is assigned, it points
	''' at the first entry rather than at "no selection".
	''' </summary>
	Private _SelIntv As Integer
	Private _SelTask As Integer
	Private _CurDspItem As Integer

#Region "タスクフォーム連動"
	''' <summary>
	''' The field starts at 0, the Integer default, like the integers above.
	''' </summary>
	Private _SelActTask As Integer

	''' <summary>
	''' Each common dialog returns DialogResult.OK from ShowDialog when the user accepts. The chosen
	''' value is then read from Color, Font or SelectedPath respectively, and an instance can be
	''' reused across calls.
	''' </summary>
	Friend WithEvents _Col_Dlg As ColorDialog
	Friend WithEvents _FB_Dlg As FolderBrowserDialog
	Friend WithEvents _Font_Dlg As FontDialog

	''' <summary>
	''' All three integers start at 0.
	''' </summary>
	Private _Fnd As Integer
	Private _1stFnd As Integer
	Private _Str As Integer
	''' <summary>
	''' The String field starts as Nothing, not as a string object, until code assigns it.
	''' </summary>
	Private _PrvSrch As String

	''' <summary>
	''' A Bitmap holds unmanaged GDI+ memory that is released through Dispose. Overwriting the field
	''' without disposing the previous bitmap leaves that memory to the finalizer.
	''' </summary>
	Private _HatchBmp As Bitmap
	''' <summary>
	''' A HatchBrush's HatchStyle, ForegroundColor and BackgroundColor are read-only after
	''' construction. Changing any of them means creating a new brush and disposing the old one.
	''' </summary>
	Private _HatchBr As System.Drawing.Drawing2D.HatchBrush

#End Region '//////////////////////////////////////////////////////////////// タスクフォーム連動

End Class
