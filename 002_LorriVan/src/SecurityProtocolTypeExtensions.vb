Friend Class SecurityProtocolTypeExtensions
	#Region "SecurityProtocolType Property Polyfills for Net40"
	''' <summary>
	''' Declared as constants so they can be used in constant expressions.
	''' </summary>
	Public Const Tls12 As Net.SecurityProtocolType = Net.SecurityProtocolType.Tls12
	Public Const Tls11 As Net.SecurityProtocolType = Net.SecurityProtocolType.Tls11
	#End Region
End Class
