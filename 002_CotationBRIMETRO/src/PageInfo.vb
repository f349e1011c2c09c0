' Fills a quotation report's information page from the shared InfoDonnees and InfoTaux values,
' then formats each detail row. When the report starts, each label keeps its designed text as a
' prefix and gets its value appended. Spouse labels are hidden when there is no spouse age. Each
' detail record becomes one sentence of amount, duration and rate, and records with duration "6"
' are hidden.
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Public Class PageInfo

    Private Sub PageInfo_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.ReportStart
        ' Advances the main form's progress bar to 60 as this page starts.
        frmMenu.ProgBarRapport.Value = 60

        lblNom.Text = lblNom.Text & InfoDonnees.Nom
        lblDDN.Text = lblDDN.Text & FormatDateTime(InfoDonnees.DDN)
        lblSexe.Text = lblSexe.Text & InfoDonnees.Sexe.ToString
        lblProv.Text = lblProv.Text & IIf(InfoDonnees.Prov = ProvID.Quebec, "Québec", "Ontario").ToString

        ' Suffix for the payment amount: " / an" for an annual frequency, " / mois" for any other.
        Dim txtDureeVers As String = IIf(InfoDonnees.Frequence = FrequenceID.Annuelle, " / an", " / mois").ToString

        If InfoDonnees.AgeConj Then

            lblNomConj.Text = lblNomConj.Text & InfoDonnees.NomConj
            lblDDNConj.Text = lblDDNConj.Text & FormatDateTime(InfoDonnees.DDNConj)
            lblSexeConj.Text = lblSexeConj.Text & InfoDonnees.SexeConj.ToString
            ' The age label names the spouse here and the client in the other branch.
            lblAge.Text = lblAge.Text & InfoDonnees.NomConj
        Else

            lblConjoint.Visible = False
            lblNomConj.Visible = False
            lblDDNConj.Visible = False
            lblSexeConj.Visible = False
            lblAge.Text = lblAge.Text & InfoDonnees.Nom
        End If

        lblEmission.Text = lblEmission.Text & FormatDateTime(InfoDonnees.Emission)
        LblDateVers.Text = LblDateVers.Text & FormatDateTime(InfoDonnees.DateVers)
        lblDepotTot.Text = lblDepotTot.Text & FormatCurrency(InfoDonnees.DepotTot, 0)
        lblFrequence.Text = lblFrequence.Text & InfoDonnees.Frequence.ToString

        ' Only a specified payment shows an amount; other payment types print their enum name.
        Select Case InfoDonnees.TypeVers
            Case TypeVersID.Specifie
                lblVers.Text = lblVers.Text & FormatCurrency(InfoDonnees.Rente, 2) & txtDureeVers

            Case Else
                lblVers.Text = lblVers.Text & InfoDonnees.TypeVers.ToString
        End Select



        If InfoDonnees.Index And InfoDonnees.TypeVers = TypeVersID.Specifie Then
            lblIndexation.Text = lblIndexation.Text & FormatPercent(InfoDonnees.PourcIndex, 2, TriState.True, , TriState.UseDefault) & " / an"
        Else
            lblIndexation.Visible = False
        End If

        ' When Depot_Cond(6) is set, Depot_Int(6) is shown as a manual rate; otherwise the rate
        ' table's start date is shown.
        If InfoDonnees.Depot_Cond(6) Then
            lblDateTaux.Text = "Calculer avec un taux manuel de " & FormatPercent(InfoDonnees.Depot_Int(6), 2, TriState.True)
        Else
            lblDateTaux.Text = lblDateTaux.Text & FormatDateTime(InfoTaux.DateDebut)
        End If


        If InfoDonnees.TypeProduit = TypeProduitID.BRIMETRO Then
            lblInfo.Text = lblInfo.Text & "BRIMETRO"
        Else
            lblInfo.Text = lblInfo.Text & "FRV"
        End If

    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

        If txtDuree.Text = "6" Then
            Detail1.Visible = False
        Else
            ' Shown again, as a record before it may have hidden the section.
            Detail1.Visible = True
            ' A duration of 1 takes "an" and any other takes "ans", so 3 gives "pour une durée de
            ' 3 ans".
            lblListe.Text = FormatCurrency(CLng(txtMontant.Text), 0) & " pour une durée de " & txtDuree.Text & IIf(CInt(txtDuree.Text) = 1, " an", " ans").ToString & " au taux de " & FormatPercent(CDec(txtTaux.Text), 2, TriState.True)
        End If
    End Sub
End Class
