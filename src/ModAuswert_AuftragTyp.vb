''' <summary>
''' Holds a value-type job record made of paired length counters and strings, device and channel
''' numbers, an error code with its text, and a channel index. Initialize gives every field a known
''' start value. Clone builds a fresh record from this one, and GetData fills this one from another.
''' Both copy every field, so a field added to the structure must be added to all three methods.
''' </summary>
Public Module ModAuswert_AuftragTyp
	Structure AuftragTyp
		Dim LenQuelle As Short
		''' <summary>
		''' LPWStr makes interop marshalling pass each such string as a pointer to a NUL-terminated
		''' UTF-16 string.
		''' </summary>
		<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> Dim Quelle As String
		Dim LenZiel As Short
		<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> Dim Ziel As String

		<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> Dim GerName As String
		Dim EOS1 As Short
		Dim GerTypNr As Short
		Dim KanNr As Short
		Dim LenKanDatenNr As Short
		<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> Dim KanDatenNr As String
		Dim LenKanName As Short
		<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> Dim KanName As String
		Dim Fehler As Short
		Dim LenFehlerText As Short
		<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> Dim FehlerText As String
		Dim LenVersorger As Short
		<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> Dim Versorger As String
		Dim KanalIndexAuswertung As Short ' Um die Kanalzugehörigkeit eines Auftrags zu kennzeichnen

		''' <summary>
		''' Strings start as fixed-length runs of NUL characters rather than empty, and every number
		''' starts at zero.
		''' </summary>
		Sub Initialize()
			Me.Quelle = New String(ChrW(0), 180)
			Me.LenQuelle = 0
			Me.Ziel = New String(ChrW(0), 180)
			Me.LenZiel = 0
			Me.GerName = New String(ChrW(0), 4)
			Me.EOS1 = 0
			Me.GerTypNr = 0
			Me.KanNr = 0
			' New Char(90) has upper bound 90, giving 91 NUL characters; likewise FehlerText gets
			' 81 and Versorger 49, while Quelle and Ziel get 180.
			Me.KanDatenNr = New String(New Char(90) {})
			Me.LenKanDatenNr = 0
			Me.KanName = New String(New Char(90) {})
			Me.LenKanName = 0
			Me.Fehler = 0
			Me.FehlerText = New String(New Char(80) {})
			Me.LenFehlerText = 0
			Me.Versorger = New String(New Char(48) {})
			Me.LenVersorger = 0
			Me.KanalIndexAuswertung = 0
		End Sub

		Public Function Clone() As AuftragTyp
			Clone = New AuftragTyp

			' Every field Initialize sets is overwritten below, so the result equals the source
			' field for field.
			Clone.Initialize()

			Clone.LenQuelle = Me.LenQuelle
			Clone.Quelle = Me.Quelle
			Clone.LenZiel = Me.LenZiel
			Clone.Ziel = Me.Ziel
			Clone.GerName = Me.GerName
			Clone.EOS1 = Me.EOS1
			Clone.GerTypNr = Me.GerTypNr
			Clone.KanNr = Me.KanNr
			Clone.LenKanDatenNr = Me.LenKanDatenNr
			Clone.KanDatenNr = Me.KanDatenNr
			Clone.LenKanName = Me.LenKanName
			Clone.KanName = Me.KanName
			Clone.Fehler = Me.Fehler
			Clone.LenFehlerText = Me.LenFehlerText
			Clone.FehlerText = Me.FehlerText
			Clone.LenVersorger = Me.LenVersorger
			Clone.Versorger = Me.Versorger
			Clone.KanalIndexAuswertung = Me.KanalIndexAuswertung
		End Function

		''' <summary>
		''' Because AuftragTyp is a value type, calling this on a copy, such as an element read into
		''' a local variable, leaves the original untouched.
		''' </summary>
		Friend Sub GetData(ByVal pAuftrag As AuftragTyp)
			Me.LenQuelle = pAuftrag.LenQuelle
			Me.Quelle = pAuftrag.Quelle
			Me.LenZiel = pAuftrag.LenZiel
			Me.Ziel = pAuftrag.Ziel
			Me.GerName = pAuftrag.GerName
			Me.EOS1 = pAuftrag.EOS1
			Me.GerTypNr = pAuftrag.GerTypNr
			Me.KanNr = pAuftrag.KanNr
			Me.LenKanDatenNr = pAuftrag.LenKanDatenNr
			Me.KanDatenNr = pAuftrag.KanDatenNr
			Me.LenKanName = pAuftrag.LenKanName
			Me.KanName = pAuftrag.KanName
			Me.Fehler = pAuftrag.Fehler
			Me.LenFehlerText = pAuftrag.LenFehlerText
			Me.FehlerText = pAuftrag.FehlerText
			Me.LenVersorger = pAuftrag.LenVersorger
			Me.Versorger = pAuftrag.Versorger
			Me.KanalIndexAuswertung = pAuftrag.KanalIndexAuswertung
		End Sub
	End Structure
End Module
