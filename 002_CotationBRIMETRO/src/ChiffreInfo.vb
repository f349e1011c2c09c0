' Prepares the report when it starts: it moves the menu's progress bar forward and marks the three
' amount labels as annual or monthly. It hides the maximum for BRIMETRO products and binds each
' text box to the data fields for the chosen frequency.
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Partial Public Class ChiffreInfo

    Private Sub ChiffreInfo_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        frmMenu.ProgBarRapport.Value = 70

        Dim sSuffixe As String = IIf(InfoDonnees.Frequence = FrequenceID.Annuelle, " (annuel)", " (mensuel)").ToString
        lblVers.Text &= sSuffixe
        lblMin.Text &= sSuffixe
        lblMax.Text &= sSuffixe

        If InfoDonnees.TypeProduit = TypeProduitID.BRIMETRO Then
            lblMax.Visible = False
            txtMax.Visible = False
        End If

        ' Only the monthly frequency selects the Ms fields. Every other frequency falls through to
        ' the An fields.
        If InfoDonnees.Frequence = FrequenceID.Mensuelle Then
            txtVers.DataField = "VersMs"
            txtMin.DataField = "MinMs"
            txtMax.DataField = "MaxMs"
        Else
            txtVers.DataField = "VersAn"
            txtMin.DataField = "MinAn"
            txtMax.DataField = "MaxAn"
        End If

    End Sub

End Class
