' On report start, the code sets a custom paper size, toggles the cover and the connection alert,
' counts the DonneesIllust rows to size one Cadre subreport inside Detail1, and fills the cover
' labels from settings and MenuManager.InfoDonnees. On report end, the subreport and its document
' are disposed and the field is cleared, so the next start builds a fresh one. Progress on
' frmMenu.ProgBarRapport moves to 50 at start and 90 at end.
Imports System.Data.SqlServerCe
Public Class RapportMaster
    Public ConnectionDB As String = "Provider=Microsoft.SQLSERVER.CE.OLEDB.4.0; " & My.Settings.DB_Connexion


    Private Sub RapportMaster1_ReportEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportEnd
        '// Dispose and release all
        _Assure0SubReport.Document.Dispose()
        _Assure0SubReport.Dispose()
        _Assure0SubReport = Nothing

        frmMenu.ProgBarRapport.Value = 90
    End Sub


    Private _Assure0SubReport As Cadre = Nothing
    Private srpAssure0 As New DataDynamics.ActiveReports.SubReport


    Private Sub RapportMaster1_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
        frmMenu.ProgBarRapport.Value = 50

        ' PaperSize takes hundredths of an inch, so 850 by 1100 is 8.5 by 11 inches.
        Dim sizePage As New Drawing.Printing.PaperSize("Custom Paper Size", 850, 1100)
        Document.Printer.PrinterName = ""
        Document.Printer.PaperKind = Drawing.Printing.PaperKind.Custom
        Document.Printer.PaperSize = sizePage


        'surpassement hauteur
        Dim HauteurActuelle As Decimal = 0.0

        srpAssure0.CanShrink = False

        srpAssure0.Name = "srpAssure0"
        srpAssure0.Height = 0.0F


        Dim hauteur0 As Decimal = 8.69
        Dim Hauteur1 As Decimal = 8.69

        'Couverture
        ReportHeader1.Visible = My.Settings.CouvRapport
        If My.Settings.ConnectInternet = True Then
            Me.lblAlert.Visible = False
            Me.shpAlert.Visible = False
        End If


        Dim cmd As New SqlCeCommand("SELECT COUNT(*) FROM DonneesIllust", MenuManager.connection)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        reader.Read()
        ' This gives the number of 34-row blocks plus two, never below two. For example, 34 rows
        ' gives Int(33.99/34)=0, so 2; 35 rows gives 3; 0 rows floors to -1 and is raised to 2.
        Dim nbrProduit As Integer = Math.Max(2, CInt(Int((reader.GetInt32(0) - 0.01) / 34) + 2))
        reader.Close()

        If _Assure0SubReport Is Nothing Then
            _Assure0SubReport = New Cadre()
            srpAssure0.Report = _Assure0SubReport
            '// only required for a base report, if run as master it uses master's datasource
            srpAssure0.Report.DataSource = New DataDynamics.ActiveReports.DataSources.OleDBDataSource
            srpAssure0.Location = New System.Drawing.PointF(0.0!, Convert.ToSingle(HauteurActuelle))
            ' The frame height grows by 8.69 per block, so 3 blocks give 26.07, and Detail1 takes
            ' that same height below.
            srpAssure0.Size = New System.Drawing.SizeF(7.5F, Convert.ToSingle(Hauteur1 * nbrProduit))
            HauteurActuelle = HauteurActuelle + (hauteur0 * nbrProduit)
            srpAssure0.CanGrow = False
            Me.Sections("Detail1").Controls.Add(srpAssure0)


        End If
        Detail1.Height = Convert.ToSingle(HauteurActuelle)

        GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.All

        'ajoute la couverture
        imgLogo.Image = My.Resources.couvert_UV
        lblNomCourtier.Text &= My.Settings.NomCourtier
        txtPresPar.Text &= My.Settings.NomCourtier
        txtPresA.Text &= MenuManager.InfoDonnees.Nom
        If MenuManager.InfoDonnees.AgeConj Then
            txtPresA.Text &= " et " & MenuManager.InfoDonnees.NomConj
        End If

        If My.Settings.TelCourtier <> 0 Then
            ' A ten-digit value such as 5145551234 shows as (514) 555-1234, while zero gets the
            ' bare "() -" text instead.
            lblTelCourtier.Text &= Format(My.Settings.TelCourtier, "(###) ###-####")
        Else
            lblTelCourtier.Text &= "() -"
        End If


    End Sub
End Class
