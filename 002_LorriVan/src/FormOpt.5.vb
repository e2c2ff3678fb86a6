Partial Public Class FormOpt
    Inherits System.Windows.Forms.Form

End Class
