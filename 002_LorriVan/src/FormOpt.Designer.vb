Partial Class FormOpt
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub


    Friend WithEvents _B_Add_Item As System.Windows.Forms.Button

    Friend WithEvents _B_Cnl As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Border As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Center As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Date As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Hatch_A_In As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Hatch_A_Out As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Hatch_D_Btm As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Hatch_D_Top As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Long As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Mark1 As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Mark12 As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Mark3 As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Mark6 As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Msg_Scd1 As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Msg_Scd2 As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Msg_Timer1 As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Msg_Timer2 As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Sec As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Shadow As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Short As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Time As System.Windows.Forms.Button

    Friend WithEvents _B_Col_Weather As System.Windows.Forms.Button

    Friend WithEvents _B_Del_Intv As System.Windows.Forms.Button

    Friend WithEvents _B_Del_Task As System.Windows.Forms.Button

    Friend WithEvents _B_Folder_Act_Task As System.Windows.Forms.Button

    Friend WithEvents _B_OK As System.Windows.Forms.Button

    Friend WithEvents _B_OK_DftMemo As System.Windows.Forms.Button

    Friend WithEvents _B_OK_HoliD As System.Windows.Forms.Button

    Friend WithEvents _B_OK_SplD As System.Windows.Forms.Button

    Friend WithEvents _B_Play_Down As System.Windows.Forms.Button

    Friend WithEvents _B_Play_Up As System.Windows.Forms.Button

    Friend WithEvents _B_ReMake As System.Windows.Forms.Button

    Friend WithEvents _B_Remove_Item As System.Windows.Forms.Button

    Friend WithEvents _B_Scd_Place As System.Windows.Forms.Button

    Friend WithEvents _B_Sel_All As System.Windows.Forms.Button

    Friend WithEvents _B_Srch_Nxt As System.Windows.Forms.Button

    Friend WithEvents _B_Srch_Prv As System.Windows.Forms.Button

    Friend WithEvents _B_Stop_Play As System.Windows.Forms.Button

    Friend WithEvents _B_Test_Alarm1 As System.Windows.Forms.Button

    Friend WithEvents _B_Test_Alarm2 As System.Windows.Forms.Button

    Friend WithEvents _B_Test_Msg_Scd As System.Windows.Forms.Button

    Friend WithEvents _B_Test_Msg_Timer As System.Windows.Forms.Button

End Class
