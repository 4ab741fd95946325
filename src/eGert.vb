''' <summary>
''' Device type numbers of the SU devices, as ModAuswert compares them with GerTypNr.
''' </summary>
Public Enum eGert As Short
    SU2 = 2
    SU3 = 3
    SUXP = 4
End Enum
