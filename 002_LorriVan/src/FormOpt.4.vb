Partial Public Class FormOpt
    Inherits System.Windows.Forms.Form

#Region "Friend WithEvents 宣言"
#End Region
End Class
