Friend Class FrmInfo
    Inherits System.Windows.Forms.Form

#Region "Eigenschaften"

#End Region

#Region "Methoden"

    Private Sub BefSchließen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub FrmInfo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        lblHeader.Text = "Datenabrufprogramm" & Environment.NewLine & "MoTe"
        IMoTeVersion.Text = $"Version   v{My.Application.Info.Version.ToString}"
        lblCopyright.Text = My.Application.Info.Copyright

        txtPlugIn.Text = $"{DLLVersion}{vbNewLine}{AswDLLVersion}{vbNewLine}{EhtDLLVersion}{vbNewLine}"
        txtPlugIn.Text = $"{DLLVersion}{vbNewLine}{AswDLLVersion}"
        'Lizenzinfo
        Firma.Text = Liz.Firma
        Anzahl.Text = Liz.Anzahl
        ' When DGültig is set, the stored date GDatum is shown; otherwise the license reads as
        ' unlimited.
        If Liz.DGültig Then
            Nutzbar.Text = Liz.GDatum
        Else
            Nutzbar.Text = "Unbegrenzt"
        End If

        With llblEMail
            .Text = "software@hersteller.example"
        End With
        ' The lambda reads llblEMail.Text at click time, so the link uses whatever text the label
        ' holds then.
        AddHandler Me.llblEMail.LinkClicked, Sub(sender, e) Call OpenMail(llblEMail.Text)

        With llblHomepage
            .Text = "http://www.hersteller.example/"

        End With
        AddHandler Me.llblHomepage.LinkClicked, Sub(sender, e) Call VisitHomepage(llblHomepage.Text)

        Me.DoubleBuffered = InitThisForm(Me, False)

    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdLicense_Click(sender As System.Object, e As System.EventArgs) Handles cmdLicense.Click

        ' The dialog stays open when SelectLizenzFile returns False.
        If SelectLizenzFile() Then
            Me.Close()
            InfoLaden()

        End If
    End Sub

#End Region

End Class
