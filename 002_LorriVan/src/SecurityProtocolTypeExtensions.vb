''' <summary>
''' Gives TLS 1.2 and 1.1 SecurityProtocolType values by number where the enum lacks those names.
''' </summary>
Friend Class SecurityProtocolTypeExtensions
	#Region "SecurityProtocolType Property Polyfills for Net40"
	Public Const Tls12 As Net.SecurityProtocolType = CType(3072, Net.SecurityProtocolType)
	Public Const Tls11 As Net.SecurityProtocolType = CType(768, Net.SecurityProtocolType)
	#End Region
End Class
