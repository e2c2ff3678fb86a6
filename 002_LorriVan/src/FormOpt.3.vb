Partial Public Class FormOpt
    Inherits System.Windows.Forms.Form

#Region "Member Declaration"

#End Region

End Class
