''' <summary>
''' Codes three transmission formats as integers: text 0, hex 1, binary 2.
''' </summary>
Public Enum TransmissionType As Integer
	Text = 0
	Hex = 1
	Bin = 2
End Enum
