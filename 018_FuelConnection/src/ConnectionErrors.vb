''' <summary>
''' Short result codes: zero means no error, and the others name the rejected connection input.
''' </summary>
Public Enum ConnectionErrors As Short
	NoError = 0
	UnknownError = 1
	BadServerName = 2
	BadFileName = 3
	BadCompanyName = 4
	BadUserName = 5
	BadPassword = 6
End Enum
