''' <summary>
''' Codes message kinds as integers 0–4: incoming, outgoing, normal, warning, error.
''' </summary>
Public Enum MessageType As Integer
	Incoming = 0
	Outgoing = 1
	Normal = 2
	Warning = 3
	[Error] = 4
End Enum
