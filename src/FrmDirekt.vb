' Dialog for a direct (non-modem) data retrieval. On load it fills the device list and copies the
' saved period, device and channel flags from settings into the shared FAbruf state. It then shows
' the check boxes that match the chosen device. The read button checks the password, copies port,
' baud, period, device and channel choices into FAbruf, and saves them back to settings. It then
' opens FrmAbruf modally and closes. DKanSet indexes the DKan array built by InitControls, so
' InitControls has to run before it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class FrmDirekt
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Six check boxes: index 0 is the sync channel and 1 to 5 are the regular channels.
	''' </summary>
	Dim DKan() As CheckBox
	
	Private Sub BefAbbrechen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefAbbrechen.Click
		Me.Close()
	End Sub
	
	Private Sub BefEinlesen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BefEinlesen.Click
		Dim kan As Short
		Dim Settings As TSettingsTyp
		
        _ctrlZeitraum.GetDtFromTo(FAbruf.DZeitBeg, FAbruf.DZeitEnd)
        ' An empty field becomes "000000" and passes the check below. Shorter input returns before
        ' anything is stored or retrieved.
        If String.IsNullOrEmpty(DPass.Text) Then DPass.Text = "000000"
        
		If Len(DPass.Text) < 6 Then
			MessageBox.Show("Passwort muss 6 Zeichen lang sein!", "Fehler", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
			Exit Sub
		End If
        FAbruf.DPass = DPass.Text
		With FAbruf
			.Port = Einst.DPort
			.Baud = Einst.DBaud
			.ZeitBeg = .DZeitBeg
			.ZeitEnd = .DZeitEnd
			.Modem = False
		End With
        FAbruf.DGer = DGer.SelectedIndex
        ' Only indices up to the device's KanAnzahl take their check box state. For example, with
        ' KanAnzahl 3, indices 0 to 3 are copied and index 4 and above become False.
        For kan = 0 To FAbruf.DKan.Length - 1
            If kan <= FGerCfg.EGer(FAbruf.DGer).KanAnzahl Then
                FAbruf.DKan(kan) = DKan(kan).CheckState
            Else
                FAbruf.DKan(kan) = False
            End If
        Next 

		' Sichern in Einst
		Settings = SettingsLaden()
		
		With Settings
            .EVon = FAbruf.DZeitBeg
            .EBis = FAbruf.DZeitEnd
			.EGer = FAbruf.DGer
            For kan = 0 To Settings.EKan.Length - 1
                If .EKan.Length > kan Then .EKan(kan) = FAbruf.DKan(kan)
            Next
		End With
		
		' Settings are saved before the retrieval starts, so the choices persist even if it fails.
		AbrufSettingsSichern(Settings)
		
		Dim FrmAbr As New FrmAbruf
		' ShowDialog blocks until FrmAbruf closes; this dialog then closes too.
		FrmAbr.ShowDialog(Me)
		Me.Close()
	End Sub
	
    Private Sub FrmDirekt_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        Dim Settings As TSettingsTyp
        Settings = SettingsLaden()

        ' Geräteliste
        For i = 0 To FGerCfg.EGerAnzahl - 1
            DGer.Items.Insert(i, FGerCfg.EGer(i).Name)
        Next i

        ' Daten aus Einstellungen holen
        With FAbruf
            .Initialize()

            .DZeitBeg = Settings.EVon
            .DZeitEnd = Settings.EBis
            .DGer = Settings.EGer

            ' A saved device index that is past the current device list falls back to device 0.
            If .DGer >= FGerCfg.EGerAnzahl Then .DGer = 0

            For i = 0 To Settings.EKan.Length - 1
                If .DKan.Length > i Then .DKan(i) = Settings.EKan(i)
            Next
        End With
        _ctrlZeitraum.SetDtFromTo(FAbruf.DZeitBeg, FAbruf.DZeitEnd)

        DGer.SelectedIndex = FAbruf.DGer
        DPass.Text = VB.RTrim(FAbruf.DPass)

        DKanSet()
    End Sub
	
	Private Sub DKanSet()
        Dim kan As Short

        ' Channels above the device's channel count are unchecked and hidden. Visible ones get
        ' their short label through the KanNrToAbr mapping.
        For kan = 1 To 5
            If kan <= FGerCfg.EGer(DGer.SelectedIndex).KanAnzahl Then
                If FAbruf.DKan(kan) Then
                    DKan(kan).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    DKan(kan).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                DKan(kan).Visible = True
                DKan(kan).Text = FGerCfg.EKan(DGer.SelectedIndex, KanNrToAbr(DGer.SelectedIndex, kan)).KurzBez
            Else
                DKan(kan).CheckState = System.Windows.Forms.CheckState.Unchecked
                DKan(kan).Visible = False
            End If

        Next kan

        ' Channel 0 is the sync channel. Its group is shown only when its configured Anfrage text
        ' is not empty.
        kan = 0
        If FGerCfg.EKan(DGer.SelectedIndex, KanNrToAbr(DGer.SelectedIndex, kan)).Anfrage <> "" Then
            If FAbruf.DKan(kan) Then
                DKan(kan).CheckState = System.Windows.Forms.CheckState.Checked
            Else
                DKan(kan).CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            grpSync.Visible = True
            DKan(kan).Text = FGerCfg.EKan(DGer.SelectedIndex, KanNrToAbr(DGer.SelectedIndex, kan)).KurzBez
        Else
            DKan(kan).CheckState = System.Windows.Forms.CheckState.Unchecked
            grpSync.Visible = False
        End If

        ' Devices with TypNr 0 hide the password field.
        If FGerCfg.EGer(DGer.SelectedIndex).TypNr = 0 Then
            lblPass.Visible = False
            DPass.Visible = False
        Else
            lblPass.Visible = True
            DPass.Visible = True
        End If
    End Sub
	
	Private Sub InitControls()
        Me.DoubleBuffered = MyHelper.InitThisForm(Me, False)

		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        ' The array order must match the channel index, with _DKan_0 at position 0.
        DKan = New CheckBox() {_DKan_0, _DKan_1, _DKan_2, _DKan_3, _DKan_4, _DKan_5}
    End Sub

    Private Sub _ctrlZeitraum_Load(sender As Object, e As EventArgs) Handles _ctrlZeitraum.Load
        
    End Sub
    
    ''' <summary>
    ''' The check states are rebuilt from FAbruf.DKan, so changing the device discards ticks that
    ''' have not been stored yet.
    ''' </summary>
    Private Sub DGer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DGer.SelectedIndexChanged
        DKanSet()
    End Sub
        
End Class
