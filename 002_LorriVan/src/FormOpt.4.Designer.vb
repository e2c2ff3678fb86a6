Partial Class FormOpt
    Inherits System.Windows.Forms.Form

    Friend WithEvents _TP_Timer As System.Windows.Forms.TabPage
    Friend WithEvents _TrB_Scale As System.Windows.Forms.TrackBar
    Friend WithEvents _TT As System.Windows.Forms.ToolTip
    Friend WithEvents _TV1 As OzDirTV.OzDirTreeView
    Friend WithEvents _UD_Cal_Opa As OzUD.OzUD
    Friend WithEvents _UD_ConfTime As OzUD.OzUD
    Friend WithEvents _UD_Delay As OzUD.OzUD
    Friend WithEvents _UD_Dft_Intv As OzUD.OzUD
    Friend WithEvents _UD_DspTim_Msg_Scd As OzUD.OzUD
    Friend WithEvents _UD_DspTim_Msg_Timer As OzUD.OzUD
    Friend WithEvents _UD_ET_Intv As OzUD.OzUD
    Friend WithEvents _UD_Fix_Timer As OzUD.OzUD
    Friend WithEvents _UD_Intv As OzUD.OzUD
    Friend WithEvents _UD_Max_Alarm As OzUD.OzUD
    Friend WithEvents _UD_Max_Play As OzUD.OzUD
    Friend WithEvents _UD_ModH As OzUD.OzUD
    Friend WithEvents _UD_ModV As OzUD.OzUD
    Friend WithEvents _UD_OverTime As OzUD.OzUD
    Friend WithEvents _UD_RqOffset As OzUD.OzUD
    Friend WithEvents _UD_Size_Date As OzUD.OzUD
    Friend WithEvents _UD_Size_Msg_Scd As OzUD.OzUD
    Friend WithEvents _UD_Size_Msg_Timer As OzUD.OzUD
    Friend WithEvents _UD_Size_Time As OzUD.OzUD
    Friend WithEvents _UD_Size_Weather As OzUD.OzUD
    Friend WithEvents _UD_Speed_Msg_Scd As OzUD.OzUD
    Friend WithEvents _UD_Speed_Msg_Timer As OzUD.OzUD
    Friend WithEvents _UD_Spot_Size As OzUD.OzUD
    Friend WithEvents _UD_ST_Intv As OzUD.OzUD
    Friend WithEvents _UD_ST_Task As OzUD.OzUD
    Friend WithEvents _UD_TomScd As OzUD.OzUD

End Class
