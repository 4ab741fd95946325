Option Strict Off
Option Explicit On

Imports System.IO.Ports

''' <summary>
''' Each routine works on the serial wrapper FSerialCom and the network client FTCPClient held by
''' the form, and skips whichever one is Nothing.
''' </summary>
Module ModV24
	'***************************************************************************
	'*
	'* Funktion: Bedienung der seriellen Schnittstelle
	'*
	Public Const IECProt As Integer = 0
	''' <summary>
	''' Only IECProt gets the IEC line settings in v24setparams; any other value gets the FTL
	''' settings.
	''' </summary>
	Public Const FTLProt As Integer = 1
	Public Const AUS As Boolean = False
	Public Const EIN As Boolean = True
	'*--------------------------------------------------------------------------
	'* Funktion: v24flush
	'* Zweck:    Löscht den Empfangspuffer
	'* Eingabe:  COM-Schnittstellen-Index
	'* Ausgabe:  Keine
	'*--------------------------------------------------------------------------
	Public Sub v24flush(ByVal frm As FrmAbruf)
		' Reading and discarding the result empties the buffer; when both links exist, both are
		' drained.
		If Not frm.FSerialCom Is Nothing Then
			frm.FSerialCom.ReadData()
		End If

		If Not frm.FTCPClient Is Nothing Then
			frm.FTCPClient.GetData()
		End If
	End Sub

	'*--------------------------------------------------------------------------
	'* Funktion: v24getch
	'* Zweck:    Gibt ein empfangenes Zeichen als Integerwert zurück.
	'* Eingabe:  Schnittstellen-Index
	'* Ausgabe:  Empfangenes Zeichen
	'*--------------------------------------------------------------------------
	Public bV24Debug As Boolean
	''' <summary>
	''' The path is fixed when the module loads. Every debug write opens file number 62 in append
	''' mode and closes it again, so the number is free between calls.
	''' </summary>
	Private C_Komm_TXT As String = System.IO.Path.Combine(IniFileUtils.GetConfigFilePath(), "Kommunikation.txt")

	''' <summary>
	''' Reads one character when at least one is pending; the rest stay for the next call. With none
	''' pending it returns 0, which looks the same as a received character with code 0. The serial
	''' link is checked before the network link.
	''' </summary>
	Public Function v24getch(ByVal frm As FrmAbruf) As Short
		Dim TestStr As String

		If Not frm.FSerialCom Is Nothing Then
			If frm.FSerialCom.RxCount > 0 Then
				TestStr = frm.FSerialCom.ReadData(True)
				If bV24Debug = True Then
					FileOpen(62, C_Komm_TXT, OpenMode.Append)
					' CChar takes the first character of the string read.
					Print(62, Chr(MyHelper.AscB(CChar(TestStr))))
					FileClose(62)
				End If
				Return MyHelper.AscB(CChar(TestStr))
			End If
		End If

		If Not frm.FTCPClient Is Nothing Then
			If frm.FTCPClient.RxCount > 0 Then
				TestStr = frm.FTCPClient.GetData(True)
				If bV24Debug = True Then
					FileOpen(62, C_Komm_TXT, OpenMode.Append)
					Print(62, Chr(MyHelper.AscB(CChar(TestStr))))
					FileClose(62)
				End If
				Return MyHelper.AscB(CChar(TestStr))
			End If
		End If
		Return 0
	End Function

	''' <summary>
	''' Maps CommEvent codes to return values: 8 gives 4, 2 gives 2, 1 gives 8, 4 gives 1, and 3
	''' gives 0. Unlisted codes, and a missing serial object, also return 0. SeriellOpen calls this
	''' only to clear the pending event and ignores the result.
	''' </summary>
	Public Function v24geterror(ByVal frm As FrmAbruf) As Short
		If frm.FSerialCom Is Nothing Then
			v24geterror = 0
			Exit Function
		End If

		Dim ComEvent As Short
		ComEvent = frm.FSerialCom.CommEvent

		Select Case ComEvent
			Case 8
				v24geterror = 4
				Exit Function
			Case 2
				v24geterror = 2
				Exit Function
			Case 1
				v24geterror = 8
				Exit Function
			Case 4
				v24geterror = 1
				Exit Function
			Case 3
				v24geterror = 0
				Exit Function
			Case Else
		End Select
	End Function

	'*--------------------------------------------------------------------------
	'* Funktion: v24putc
	'* Zweck:    Überträgt ein Zeichen.
	'* Eingabe:  Schnittstellen-Index
	'*           Zeichen, das gesendet werden soll
	'* Ausgabe:  Keine
	'*--------------------------------------------------------------------------
	Public Sub v24putc(ByVal frm As FrmAbruf, ByRef Zei As Short)

		Dim ZeiH As Char
		Dim EtherKanal As Boolean

		' With Ether above 0, output goes only to the network, even if a serial object exists.
		EtherKanal = FAbruf.Ether > 0

		'Zeichen an die hist. Schnittstelle (COM-Schnittstelle)
		ZeiH = Chr(Zei)
		If EtherKanal Then
			EtherOutput(frm, ZeiH.ToString())
		Else
			If Not frm.FSerialCom Is Nothing Then
				frm.FSerialCom.WriteData(ZeiH.ToString())
			End If
		End If
		If bV24Debug = True Then
			FileOpen(62, C_Komm_TXT, OpenMode.Append)
			PrintLine(62, "-> v24putc sendet:'" & ZeiH.ToString() & "'")
			FileClose(62)
		End If
	End Sub

	'*--------------------------------------------------------------------------
	'* Funktion: v24write
	'* Zweck:    Überträgt eine Nachricht.
	'* Eingabe:  Schnittstellen-Index
	'*           Zeiger, an dem das Zeichen abgelegt werden soll
	'*           Anzahl der zu sendenden Zeichen
	'* Ausgabe:  Keine
	'*--------------------------------------------------------------------------
	Public Sub v24write(ByVal frm As FrmAbruf, ByRef TxString As String, ByRef Anz As Short)

		Dim EtherKanal As Boolean

		EtherKanal = FAbruf.Ether > 0

		If EtherKanal Then
			' Left sends at most Anz characters. For example, "ABCDE" with Anz 3 sends "ABC". An
			' Anz larger than the length sends the whole string, and a negative Anz makes Left
			' throw ArgumentException.
			EtherOutput(frm, Left(TxString, Anz))
		Else
			If Not frm.FSerialCom Is Nothing Then
				frm.FSerialCom.WriteData(Left(TxString, Anz))
			End If
		End If

		If bV24Debug = True Then
			FileOpen(62, C_Komm_TXT, OpenMode.Append)
			PrintLine(62, "-> v24write sendet:'" & Left(TxString, Anz) & "'")
			FileClose(62)
		End If
	End Sub

	'*--------------------------------------------------------------------------
	'* Funktion: v24qempty
	'* Zweck:    Gibt die Anzahl der vorhandenen Zeichen im Empfangspuffer zurück
	'* Eingabe:  Schnittstellen-Index
	'* Ausgabe:  Anzahl der vorhandenen Zeichen für den Empfang
	'*--------------------------------------------------------------------------
	Public Function v24qempty(ByVal frm As FrmAbruf) As Boolean
		' Returns True as soon as one link has nothing pending, so an empty serial buffer gives
		' True even if the network link holds data. It returns False when no link exists.
		If Not frm.FSerialCom Is Nothing Then
			If frm.FSerialCom.RxCount = 0 Then
				Return True
			End If
		End If

		If Not frm.FTCPClient Is Nothing Then
			If frm.FTCPClient.RxCount = 0 Then
				Return True
			End If
		End If

		Return False
	End Function

	'*--------------------------------------------------------------------------
	'* Funktion: v24tempty
	'* Zweck:    Gibt die Anzahl der vorhandenen Zeichen in der Send-Queue zurück
	'* Eingabe:  Schnittstellen-Index
	'* Ausgabe:  Anzahl der vorhandenen Zeichen in der Send-Queue
	'*--------------------------------------------------------------------------
	Public Function v24tempty(ByVal frm As FrmAbruf) As Boolean
		' Same order as v24qempty, but for the transmit count.
		If Not frm.FSerialCom Is Nothing Then
			If frm.FSerialCom.TxCount = 0 Then
				Return True
			End If
		End If

		If Not frm.FTCPClient Is Nothing Then
			If frm.FTCPClient.TxCount = 0 Then
				Return True
			End If
		End If

		Return False
	End Function

	'*--------------------------------------------------------------------------
	'* Funktion: v24setparams
	'* Zweck:    Stellt die Parameter und öffnet den Port.
	'* Eingabe:  Schnittstellen-Index
	'*           Parameter (Protokoll je COM-Port)
	'*           Parameter (Geschwindigkeit)
	'* Ausgabe:  Keine
	'*--------------------------------------------------------------------------
	Public Sub v24setparams(ByVal frm As FrmAbruf, ByRef Prot As Integer, ByRef Speed As Integer)
		' Creates the serial object if needed. The values are only stored here; SeriellOpen opens
		' the port afterwards.
		If frm.FSerialCom Is Nothing Then
			frm.InitSerialCom(True)
		End If
		frm.FSerialCom.FBaudRate = Speed
		' IEC uses 7 data bits, even parity and 1 stop bit. FTL uses 7 data bits, no parity and 2
		' stop bits.
		If Prot = IECProt Then
			'Schnittstelle für IEC-Protokoll einstellen
			frm.FSerialCom.FParity = Parity.Even
			frm.FSerialCom.FDataBits = 7
			frm.FSerialCom.FStopBits = StopBits.One
		Else
			'Schnittstelle für FTL-Protokoll einstellen
			frm.FSerialCom.FParity = Parity.None
			frm.FSerialCom.FDataBits = 7
			frm.FSerialCom.FStopBits = StopBits.Two
		End If
	End Sub

	'*********************************************************************************
	'* Portbezogene Funktionen
	'*********************************************************************************

	'*--------------------------------------------------------------------------
	'* Funktion: CTS
	'* Zweck:    Liefert den CTS-Status
	'* Eingabe:  Schnittstellen-Index
	'* Ausgabe:  TRUE  : Leitung aktiv
	'*           FALSE : Leitung inaktiv
	'*--------------------------------------------------------------------------
	Public Function CTS(ByVal frm As FrmAbruf) As Boolean
		If frm.FSerialCom Is Nothing Then
			Return False
		End If

		' CtsHolding is read from the inner SerialPort, which throws InvalidOperationException
		' while the port is closed.
		CTS = frm.FSerialCom.FSerialCOM.CtsHolding
	End Function

	'*--------------------------------------------------------------------------
	'* Funktion: DCD
	'* Zweck:    Liefert den DCD-Status
	'* Eingabe:  Schnittstellen-Index
	'* Ausgabe:  TRUE  : Leitung aktiv
	'*           FALSE : Leitung inaktiv
	'*--------------------------------------------------------------------------
	Public Function DCD(ByVal frm As FrmAbruf) As Boolean
		Try
			If frm.FSerialCom Is Nothing Then
				DCD = False
				Exit Function
			Else
				DCD = frm.FSerialCom.FSerialCOM.CDHolding
			End If
		Catch e As Exception
			' Reports the exception from CDHolding, for example on a closed or absent port, and
			' then returns False.
			MsgBox("COM-Port " + frm.FSerialCom.FSerialCOM.PortName + " nicht vorhanden!", vbExclamation, "DCD-Fehler")
			DCD = False
		End Try
	End Function

	'*--------------------------------------------------------------------------
	'* Funktion: DSR
	'* Zweck:    Liefert den DSR-Status
	'* Eingabe:  Schnittstellen-Index
	'* Ausgabe:  TRUE  : Leitung aktiv
	'*           FALSE : Leitung inaktiv
	'*--------------------------------------------------------------------------
	Public Function DSR(ByVal frm As FrmAbruf) As Boolean
		If frm.FSerialCom Is Nothing Then
			Return False
		End If

		DSR = frm.FSerialCom.FSerialCOM.DsrHolding
	End Function

	'*--------------------------------------------------------------------------
	'* Funktion: DTR
	'* Zweck:    Stellt den DTR-Status ein
	'* Eingabe:  Schnittstellen-Index
	'*           TRUE  : Leitung aktiv
	'*           FALSE : Leitung inaktiv
	'* Ausgabe:  Keine
	'*--------------------------------------------------------------------------
	Public Sub DTR(ByVal frm As FrmAbruf, ByRef SollZust As Boolean)
		If frm.FSerialCom Is Nothing Then
			Exit Sub
		End If
		' DTR is set on the inner SerialPort directly, whereas RTS goes through the wrapper's
		' RtsEnable.
		frm.FSerialCom.FSerialCOM.DtrEnable = SollZust
	End Sub

	'*--------------------------------------------------------------------------
	'* Funktion: RTS
	'* Zweck:    Stellt den RTS-Status ein
	'* Eingabe:  Schnittstellen-Index
	'*           TRUE  : Leitung aktiv
	'*           FALSE : Leitung inaktiv
	'* Ausgabe:  Keine
	'*--------------------------------------------------------------------------
	Public Sub RTS(ByVal frm As FrmAbruf, ByRef SollZust As Boolean)
		If (frm.FSerialCom Is Nothing) Then
			Exit Sub
		End If

		frm.FSerialCom.RtsEnable = SollZust

	End Sub

	'*--------------------------------------------------------------------------
	'* Funktion: SeriellClose
	'* Zweck:    Schließt die Schnittstelle
	'* Eingabe:  Schnittstellen-Index
	'* Ausgabe:  Keine
	'*--------------------------------------------------------------------------
	Public Sub SeriellClose(ByVal frm As FrmAbruf)
		Try
			' Closing is done by InitSerialCom(False). Exceptions are only shown and never passed
			' on.
			frm.InitSerialCom(False)
		Catch e As Exception
			MsgBox("Fehler beim Schließen der Schnittstelle", MsgBoxStyle.Information, "SeriellClose")
		End Try
	End Sub

	'*--------------------------------------------------------------------------
	'* Funktion: SeriellOpen
	'* Zweck:    Öffnet eine Schnittstelle und parametriert sie ent-
	'*           sprechend der Angabe im Parameterblock
	'* Eingabe:  Schnittstellen-Index
	'* Ausgabe:  TRUE  : Schnittstelle ist geöffnet
	'*           FALSE : Fehler aufgetreten
	'*--------------------------------------------------------------------------
	Public Function SeriellOpen(ByVal frm As FrmAbruf) As Boolean

		' Returns False, the default, when the port is not open afterwards or an exception occurs.
		Try
			' RxMode is reset on every call, even when the port is already open.
			RxMode = 0

			' A port that is already open keeps its current settings. Only an absent or closed
			' port is configured, always with IEC settings and with the baud rate taken from
			' BaudTab at index FAbruf.Baud.
			If frm.FSerialCom Is Nothing OrElse Not frm.FSerialCom.PortIsOpen Then
				'Parameter einstellen
				v24setparams(frm, IECProt, FGerCfg.BaudTab(FAbruf.Baud))
				frm.FSerialCom.OpenPort(FAbruf.Port)
				' The wait comes before the flush below, so characters arriving during these 100
				' ms are discarded as well.
				System.Threading.Thread.Sleep(100)
			End If

			' Order: drop received data, clear the pending event, raise RTS, then reset DCDWatch.
			If frm.FSerialCom.PortIsOpen Then
				'Empfangsbuffer löschen
				v24flush(frm)
				'eventueller Fehler wird gelöscht
				v24geterror(frm)
				'Port ist betriebsbereit
				RTS(frm, True)
				DCDWatch = False
				SeriellOpen = True
			End If
		Catch e As Exception
			MsgBox("Fehler beim Öffnen der seriellen Schnittstelle COM" & FAbruf.Port, MsgBoxStyle.Critical, "SeriellOpen")
		End Try

	End Function

	'*--------------------------------------------------------------------------
	'* Funktion: SeriellSend
	'* Zweck:    Sendet eine Zeichenkette
	'* Eingabe:  Schnittstellen-Index
	'*           Parameter (Text)
	'* Ausgabe:  Keine
	'*--------------------------------------------------------------------------
	Public Sub SeriellSend(ByVal frm As FrmAbruf, ByRef TxString As String)
		Dim EtherKanal As Boolean

		EtherKanal = FAbruf.Ether > 0

		' The module-level TxTS, TxAnz and TxNr are set for every send: the full text, its length,
		' and position 1. Without Ether, FSerialCom must already exist.
		TxTS = TxString
		TxAnz = Len(TxTS)
		TxNr = 1

		If EtherKanal Then
			EtherOutput(frm, TxTS)
		Else
			frm.FSerialCom.WriteData(TxTS)
		End If

		If bV24Debug = True Then
			FileOpen(62, C_Komm_TXT, OpenMode.Append)
			PrintLine(62, "-> SeriellSend sendet:'" & TxTS & "'")
			FileClose(62)
		End If

	End Sub

	'*--------------------------------------------------------------------------
	'* Funktion: SeriellSendCr
	'* Zweck:    Sendet eine Zeichenkette, gefolgt vom Carriage Return (CR)
	'* Eingabe:  Schnittstellen-Index
	'*           Parameter (Text)
	'* Ausgabe:  Keine
	'*--------------------------------------------------------------------------
	Public Sub SeriellSendCr(ByVal frm As FrmAbruf, ByRef TxString As String)
		Dim EtherKanal As Boolean

		EtherKanal = FAbruf.Ether > 0

		' Example: "ABC" becomes "ABC" plus CR, so TxAnz is 4.
		TxTS = TxString & ControlChars.Cr
		TxAnz = Len(TxTS)
		TxNr = 1

		If EtherKanal Then
			EtherOutput(frm, TxTS)
		Else
			frm.FSerialCom.WriteData(TxTS)
		End If

		If bV24Debug = True Then
			FileOpen(62, C_Komm_TXT, OpenMode.Append)
			PrintLine(62, "-> SeriellSendCr sendet:'" & TxTS & "'")
			FileClose(62)
		End If
	End Sub

	'*--------------------------------------------------------------------------
	'* Funktion: SeriellSendCrLf
	'* Zweck:    Sendet eine Zeichenkette, gefolgt vom Carriage Return (CR)
	'*           und dem Line Feed
	'* Eingabe:  Schnittstellen-Index
	'*           Parameter (Text)
	'* Ausgabe:  Keine
	'*--------------------------------------------------------------------------
	Public Sub SeriellSendCrLf(ByVal frm As FrmAbruf, ByRef TxString As String)
		Dim EtherKanal As Boolean

		EtherKanal = FAbruf.Ether > 0

		' Example: "ABC" becomes "ABC" plus CR and LF, so TxAnz is 5.
		TxTS = TxString & ControlChars.CrLf
		TxAnz = Len(TxTS)
		TxNr = 1

		If EtherKanal Then
			EtherOutput(frm, TxTS)
		Else
			frm.FSerialCom.WriteData(TxTS)
		End If

		If bV24Debug = True Then
			FileOpen(62, C_Komm_TXT, OpenMode.Append)
			PrintLine(62, "-> SeriellSendCrLf sendet:'" & TxTS & "'")
			FileClose(62)
		End If

	End Sub

End Module
