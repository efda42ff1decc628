''' <summary>
''' Holds only public string constants, grouped as opposing pairs: basic versus lite, network versus
''' standalone, and multi-company versus not.
''' </summary>
Public Class SoftwareKeys

	Public Const stdIsBasicSystem As String = "DB415CD3"

	Public Const stdIsLiteSystem As String = "C0D4E8DA"

	Public Const stdIsNetworkSystem As String = "FC87"

	Public Const stdIsStandaloneSystem As String = "DEE7"

	Public Const stdIsMultiCompany As String = "B373"
	Public Const stdNoMultiCompany As String = "BD85"
End Class
