Imports Microsoft.Win32
Imports OzUD.Utils
Imports System.Security.Cryptography
Imports System.Web

Partial Public Class FormOpt
    Inherits Form

#Region "Mainform->Optionform ByVal Function"
#End Region

End Class
