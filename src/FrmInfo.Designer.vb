<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInfo
#Region "Windows-Form-Designer"
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Anzahl As System.Windows.Forms.TextBox
    Public WithEvents Firma As System.Windows.Forms.TextBox
    Public WithEvents Nutzbar As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents IMoTeVersion As System.Windows.Forms.Label
    Public WithEvents lblHeader As System.Windows.Forms.Label
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Kann mit dem Windows Form-Designer modifiziert werden.  Verwenden Sie nicht den Code-Editor zur Bearbeitung.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInfo))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Anzahl = New System.Windows.Forms.TextBox()
        Me.Firma = New System.Windows.Forms.TextBox()
        Me.Nutzbar = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.IMoTeVersion = New System.Windows.Forms.Label()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.llblHomepage = New System.Windows.Forms.LinkLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.llblEMail = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me._lblFTLTelefon_2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lblFTLAdress = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Splitter4 = New System.Windows.Forms.Splitter()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.pnlBtnClose = New System.Windows.Forms.Panel()
        Me.tlpnlBtn = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdLicense = New System.Windows.Forms.Button()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.pnlLogo = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlClient = New System.Windows.Forms.Panel()
        Me.pnlLicInfo = New System.Windows.Forms.Panel()
        Me.gbLicInfo = New System.Windows.Forms.GroupBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.pnlProgInfo = New System.Windows.Forms.Panel()
        Me.gbProgInfo = New System.Windows.Forms.GroupBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.txtPlugIn = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel4.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.pnlBtnClose.SuspendLayout()
        Me.tlpnlBtn.SuspendLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLogo.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlClient.SuspendLayout()
        Me.pnlLicInfo.SuspendLayout()
        Me.gbLicInfo.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.pnlProgInfo.SuspendLayout()
        Me.gbProgInfo.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.SuspendLayout()
        '
        'Anzahl
        '
        Me.Anzahl.AcceptsReturn = True
        Me.Anzahl.BackColor = System.Drawing.SystemColors.Control
        Me.Anzahl.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Anzahl.Dock = System.Windows.Forms.DockStyle.Left
        Me.Anzahl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Anzahl.Location = New System.Drawing.Point(293, 5)
        Me.Anzahl.MaxLength = 0
        Me.Anzahl.Name = "Anzahl"
        Me.Anzahl.ReadOnly = True
        Me.Anzahl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Anzahl.Size = New System.Drawing.Size(50, 20)
        Me.Anzahl.TabIndex = 8
        Me.Anzahl.TabStop = False
        Me.Anzahl.Text = "500"
        Me.Anzahl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Firma
        '
        Me.Firma.AcceptsReturn = True
        Me.Firma.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Firma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Firma.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Firma.Location = New System.Drawing.Point(115, 5)
        Me.Firma.MaxLength = 0
        Me.Firma.Multiline = True
        Me.Firma.Name = "Firma"
        Me.Firma.ReadOnly = True
        Me.Firma.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Firma.Size = New System.Drawing.Size(234, 35)
        Me.Firma.TabIndex = 5
        Me.Firma.TabStop = False
        Me.Firma.Text = "Beispielkunde AG" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1000 Beispielstadt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Nutzbar
        '
        Me.Nutzbar.BackColor = System.Drawing.Color.Transparent
        Me.Nutzbar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Nutzbar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Nutzbar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Nutzbar.Location = New System.Drawing.Point(110, 0)
        Me.Nutzbar.Name = "Nutzbar"
        Me.Nutzbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Nutzbar.Size = New System.Drawing.Size(234, 24)
        Me.Nutzbar.TabIndex = 11
        Me.Nutzbar.Text = "DD.MM.YYYY"
        Me.Nutzbar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(0, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(293, 20)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Max. Anzahl Einträge in Kundenliste:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(5, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(110, 35)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Lizenznehmer:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'IMoTeVersion
        '
        Me.IMoTeVersion.BackColor = System.Drawing.Color.Transparent
        Me.IMoTeVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.IMoTeVersion.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.IMoTeVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IMoTeVersion.Location = New System.Drawing.Point(0, 51)
        Me.IMoTeVersion.Name = "IMoTeVersion"
        Me.IMoTeVersion.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.IMoTeVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IMoTeVersion.Size = New System.Drawing.Size(192, 39)
        Me.IMoTeVersion.TabIndex = 3
        Me.IMoTeVersion.Text = "Version  V0.00  0/00"
        Me.IMoTeVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHeader
        '
        Me.lblHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblHeader.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeader.Location = New System.Drawing.Point(0, 0)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.lblHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeader.Size = New System.Drawing.Size(192, 51)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "Datenabrufprogramm  MoTe"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Panel4
        '
        Me.Panel4.AutoSize = True
        Me.Panel4.Controls.Add(Me.Splitter1)
        Me.Panel4.Controls.Add(Me.Panel9)
        Me.Panel4.Controls.Add(Me.Panel8)
        Me.Panel4.Controls.Add(Me.Panel2)
        Me.Panel4.Controls.Add(Me.Panel10)
        Me.Panel4.Controls.Add(Me.Splitter4)
        Me.Panel4.Controls.Add(Me.lblCopyright)
        Me.Panel4.Controls.Add(Me.Splitter2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(3, 116)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel4.Size = New System.Drawing.Size(354, 140)
        Me.Panel4.TabIndex = 15
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.Silver
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(5, 134)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(344, 1)
        Me.Splitter1.TabIndex = 13
        Me.Splitter1.TabStop = False
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.llblHomepage)
        Me.Panel9.Controls.Add(Me.Label7)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(5, 110)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(344, 24)
        Me.Panel9.TabIndex = 17
        '
        'llblHomepage
        '
        Me.llblHomepage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llblHomepage.Location = New System.Drawing.Point(110, 0)
        Me.llblHomepage.Name = "llblHomepage"
        Me.llblHomepage.Size = New System.Drawing.Size(234, 24)
        Me.llblHomepage.TabIndex = 0
        Me.llblHomepage.TabStop = True
        Me.llblHomepage.Text = "http://www.hersteller.example"
        Me.llblHomepage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 24)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Homepage:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.llblEMail)
        Me.Panel8.Controls.Add(Me.Label4)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(5, 86)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(344, 24)
        Me.Panel8.TabIndex = 16
        '
        'llblEMail
        '
        Me.llblEMail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llblEMail.Location = New System.Drawing.Point(110, 0)
        Me.llblEMail.Name = "llblEMail"
        Me.llblEMail.Size = New System.Drawing.Size(234, 24)
        Me.llblEMail.TabIndex = 0
        Me.llblEMail.TabStop = True
        Me.llblEMail.Text = "software@hersteller.example"
        Me.llblEMail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 24)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "E-Mail:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me._lblFTLTelefon_2)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(5, 62)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(344, 24)
        Me.Panel2.TabIndex = 15
        '
        '_lblFTLTelefon_2
        '
        Me._lblFTLTelefon_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFTLTelefon_2.Dock = System.Windows.Forms.DockStyle.Top
        Me._lblFTLTelefon_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFTLTelefon_2.Location = New System.Drawing.Point(110, 0)
        Me._lblFTLTelefon_2.Name = "_lblFTLTelefon_2"
        Me._lblFTLTelefon_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFTLTelefon_2.Size = New System.Drawing.Size(234, 24)
        Me._lblFTLTelefon_2.TabIndex = 9
        Me._lblFTLTelefon_2.Text = "0049 / 1234 567 0"
        Me._lblFTLTelefon_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Telefon:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.lblFTLAdress)
        Me.Panel10.Controls.Add(Me.Label9)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(5, 38)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(344, 24)
        Me.Panel10.TabIndex = 18
        '
        'lblFTLAdress
        '
        Me.lblFTLAdress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFTLAdress.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblFTLAdress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFTLAdress.Location = New System.Drawing.Point(110, 0)
        Me.lblFTLAdress.Name = "lblFTLAdress"
        Me.lblFTLAdress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFTLAdress.Size = New System.Drawing.Size(234, 24)
        Me.lblFTLAdress.TabIndex = 8
        Me.lblFTLAdress.Text = "Musterstr. 1, 12345 Musterstadt"
        Me.lblFTLAdress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 24)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Adresse:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Splitter4
        '
        Me.Splitter4.BackColor = System.Drawing.Color.Silver
        Me.Splitter4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter4.Enabled = False
        Me.Splitter4.Location = New System.Drawing.Point(5, 37)
        Me.Splitter4.Name = "Splitter4"
        Me.Splitter4.Size = New System.Drawing.Size(344, 1)
        Me.Splitter4.TabIndex = 14
        Me.Splitter4.TabStop = False
        '
        'lblCopyright
        '
        Me.lblCopyright.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCopyright.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCopyright.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCopyright.Location = New System.Drawing.Point(5, 6)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCopyright.Size = New System.Drawing.Size(344, 31)
        Me.lblCopyright.TabIndex = 7
        Me.lblCopyright.Text = "Copyright © Hersteller GmbH && Co. KG"
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.Silver
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Enabled = False
        Me.Splitter2.Location = New System.Drawing.Point(5, 5)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(344, 1)
        Me.Splitter2.TabIndex = 19
        Me.Splitter2.TabStop = False
        '
        'pnlBtnClose
        '
        Me.pnlBtnClose.AutoSize = True
        Me.pnlBtnClose.Controls.Add(Me.tlpnlBtn)
        Me.pnlBtnClose.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBtnClose.Location = New System.Drawing.Point(5, 481)
        Me.pnlBtnClose.Name = "pnlBtnClose"
        Me.pnlBtnClose.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlBtnClose.Size = New System.Drawing.Size(374, 55)
        Me.pnlBtnClose.TabIndex = 16
        '
        'tlpnlBtn
        '
        Me.tlpnlBtn.ColumnCount = 2
        Me.tlpnlBtn.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpnlBtn.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpnlBtn.Controls.Add(Me.cmdClose, 1, 0)
        Me.tlpnlBtn.Controls.Add(Me.cmdLicense, 0, 0)
        Me.tlpnlBtn.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tlpnlBtn.Location = New System.Drawing.Point(5, 5)
        Me.tlpnlBtn.Name = "tlpnlBtn"
        Me.tlpnlBtn.Padding = New System.Windows.Forms.Padding(5)
        Me.tlpnlBtn.RowCount = 1
        Me.tlpnlBtn.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpnlBtn.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlpnlBtn.Size = New System.Drawing.Size(364, 45)
        Me.tlpnlBtn.TabIndex = 3
        '
        'cmdClose
        '
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(185, 8)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(171, 29)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "&OK"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdLicense
        '
        Me.cmdLicense.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLicense.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdLicense.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLicense.Location = New System.Drawing.Point(8, 8)
        Me.cmdLicense.Name = "cmdLicense"
        Me.cmdLicense.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLicense.Size = New System.Drawing.Size(171, 29)
        Me.cmdLicense.TabIndex = 0
        Me.cmdLicense.Text = "&Lizenzieren"
        Me.cmdLicense.UseVisualStyleBackColor = False
        '
        'pbLogo
        '
        Me.pbLogo.Dock = System.Windows.Forms.DockStyle.Left
        Me.pbLogo.Image = Global.MoTe.My.Resources.Resources.Logo_MIROZO_Renronor
        Me.pbLogo.Location = New System.Drawing.Point(5, 5)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(152, 90)
        Me.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbLogo.TabIndex = 17
        Me.pbLogo.TabStop = False
        '
        'pnlLogo
        '
        Me.pnlLogo.Controls.Add(Me.Panel1)
        Me.pnlLogo.Controls.Add(Me.pbLogo)
        Me.pnlLogo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLogo.Location = New System.Drawing.Point(3, 16)
        Me.pnlLogo.Name = "pnlLogo"
        Me.pnlLogo.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlLogo.Size = New System.Drawing.Size(354, 100)
        Me.pnlLogo.TabIndex = 18
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblHeader)
        Me.Panel1.Controls.Add(Me.IMoTeVersion)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(157, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(192, 90)
        Me.Panel1.TabIndex = 18
        '
        'pnlClient
        '
        Me.pnlClient.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlClient.Controls.Add(Me.pnlLicInfo)
        Me.pnlClient.Controls.Add(Me.pnlProgInfo)
        Me.pnlClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlClient.Location = New System.Drawing.Point(5, 5)
        Me.pnlClient.Name = "pnlClient"
        Me.pnlClient.Size = New System.Drawing.Size(374, 476)
        Me.pnlClient.TabIndex = 19
        '
        'pnlLicInfo
        '
        Me.pnlLicInfo.Controls.Add(Me.gbLicInfo)
        Me.pnlLicInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLicInfo.Location = New System.Drawing.Point(0, 330)
        Me.pnlLicInfo.Name = "pnlLicInfo"
        Me.pnlLicInfo.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlLicInfo.Size = New System.Drawing.Size(370, 142)
        Me.pnlLicInfo.TabIndex = 21
        '
        'gbLicInfo
        '
        Me.gbLicInfo.Controls.Add(Me.Panel6)
        Me.gbLicInfo.Controls.Add(Me.Panel5)
        Me.gbLicInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbLicInfo.Location = New System.Drawing.Point(5, 5)
        Me.gbLicInfo.Name = "gbLicInfo"
        Me.gbLicInfo.Size = New System.Drawing.Size(360, 132)
        Me.gbLicInfo.TabIndex = 7
        Me.gbLicInfo.TabStop = False
        Me.gbLicInfo.Text = "Lizenzinfo"
        '
        'Panel6
        '
        Me.Panel6.AutoSize = True
        Me.Panel6.Controls.Add(Me.Panel3)
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(3, 61)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel6.Size = New System.Drawing.Size(354, 64)
        Me.Panel6.TabIndex = 20
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Anzahl)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(5, 29)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.Panel3.Size = New System.Drawing.Size(344, 30)
        Me.Panel3.TabIndex = 12
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Nutzbar)
        Me.Panel7.Controls.Add(Me.Label2)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(5, 5)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(344, 24)
        Me.Panel7.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(110, 24)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Nutzung bis:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Firma)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(3, 16)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel5.Size = New System.Drawing.Size(354, 45)
        Me.Panel5.TabIndex = 20
        '
        'pnlProgInfo
        '
        Me.pnlProgInfo.Controls.Add(Me.gbProgInfo)
        Me.pnlProgInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlProgInfo.Location = New System.Drawing.Point(0, 0)
        Me.pnlProgInfo.Name = "pnlProgInfo"
        Me.pnlProgInfo.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlProgInfo.Size = New System.Drawing.Size(370, 330)
        Me.pnlProgInfo.TabIndex = 4
        '
        'gbProgInfo
        '
        Me.gbProgInfo.Controls.Add(Me.Panel11)
        Me.gbProgInfo.Controls.Add(Me.Panel4)
        Me.gbProgInfo.Controls.Add(Me.pnlLogo)
        Me.gbProgInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbProgInfo.Location = New System.Drawing.Point(5, 5)
        Me.gbProgInfo.Name = "gbProgInfo"
        Me.gbProgInfo.Size = New System.Drawing.Size(360, 320)
        Me.gbProgInfo.TabIndex = 0
        Me.gbProgInfo.TabStop = False
        Me.gbProgInfo.Text = "Über MoTe"
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.txtPlugIn)
        Me.Panel11.Controls.Add(Me.Label8)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(3, 256)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel11.Size = New System.Drawing.Size(354, 61)
        Me.Panel11.TabIndex = 20
        '
        'txtPlugIn
        '
        Me.txtPlugIn.AcceptsReturn = True
        Me.txtPlugIn.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPlugIn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPlugIn.Location = New System.Drawing.Point(115, 5)
        Me.txtPlugIn.MaxLength = 0
        Me.txtPlugIn.Multiline = True
        Me.txtPlugIn.Name = "txtPlugIn"
        Me.txtPlugIn.ReadOnly = True
        Me.txtPlugIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlugIn.Size = New System.Drawing.Size(234, 51)
        Me.txtPlugIn.TabIndex = 11
        Me.txtPlugIn.TabStop = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(5, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(110, 51)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "geladene Plug-Ins:"
        '
        'FrmInfo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(384, 541)
        Me.Controls.Add(Me.pnlClient)
        Me.Controls.Add(Me.pnlBtnClose)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(64, 95)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmInfo"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MoTe"
        Me.Panel4.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.pnlBtnClose.ResumeLayout(False)
        Me.tlpnlBtn.ResumeLayout(False)
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLogo.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlClient.ResumeLayout(False)
        Me.pnlLicInfo.ResumeLayout(False)
        Me.gbLicInfo.ResumeLayout(False)
        Me.gbLicInfo.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.pnlProgInfo.ResumeLayout(False)
        Me.gbProgInfo.ResumeLayout(False)
        Me.gbProgInfo.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Public WithEvents _lblFTLTelefon_2 As System.Windows.Forms.Label
    Public WithEvents lblFTLAdress As System.Windows.Forms.Label
    Public WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents pnlBtnClose As System.Windows.Forms.Panel
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pnlLogo As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlClient As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter4 As System.Windows.Forms.Splitter
    Friend WithEvents gbLicInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlLicInfo As System.Windows.Forms.Panel
    Friend WithEvents pnlProgInfo As System.Windows.Forms.Panel
    Friend WithEvents gbProgInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents llblHomepage As System.Windows.Forms.LinkLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents llblEMail As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Public WithEvents txtPlugIn As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tlpnlBtn As System.Windows.Forms.TableLayoutPanel
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdLicense As System.Windows.Forms.Button
#End Region
End Class
