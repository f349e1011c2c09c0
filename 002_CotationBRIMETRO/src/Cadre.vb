' Lays out a report whose detail section stacks two fixed-size subreports, one listing InfoDepots
' rows and one listing DonneesIllust rows ordered by year. At report start it creates both
' subreports with empty OLE DB sources, places the second below the first, and sizes it by
' counting DonneesIllust rows into pages of 34. When the detail section formats, both sources
' receive the shared connection string and their queries. It also sets the logo and a product
' title chosen from InfoDonnees.TypeProduit.
Imports CotationBRIMETRO.MenuManager

Public Class Cadre

    ''' <summary>
    ''' Shared by both subreport data sources in Detail1_Format; the OLE DB provider prefix is
    ''' joined to the stored connection setting.
    ''' </summary>
    Public ConnectionDB As String = "Provider=Microsoft.SQLSERVER.CE.OLEDB.4.0; " & My.Settings.DB_Connexion
    Private _SommaireSubReport As PageInfo = Nothing
    Private _ProduitSubReport As ChiffreInfo = Nothing
    Private srpSommaire As New SubReport
    Private srpProduit As New SubReport

    Private Sub Detail1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' The casts rely on ReportStart having already assigned an OleDBDataSource to each
        ' subreport.
        DirectCast(Me.srpSommaire.Report.DataSource, DataDynamics.ActiveReports.DataSources.OleDBDataSource).ConnectionString = ConnectionDB
        DirectCast(Me.srpSommaire.Report.DataSource, DataDynamics.ActiveReports.DataSources.OleDBDataSource).SQL = "SELECT * FROM InfoDepots ORDER BY DepotID"

        DirectCast(Me.srpProduit.Report.DataSource, DataDynamics.ActiveReports.DataSources.OleDBDataSource).ConnectionString = ConnectionDB
        DirectCast(Me.srpProduit.Report.DataSource, DataDynamics.ActiveReports.DataSources.OleDBDataSource).SQL = "SELECT * FROM DonneesIllust ORDER BY Annee"
    End Sub


    Private Sub Cadre1_ReportStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        Dim HeightPageInfo As Decimal = 7.7D
        Dim HeightChiffreInfo As Decimal = 7.7D
        Dim HeightDetail = New Decimal(0)

        ' With shrinking and growing both off, each subreport keeps exactly the height reserved
        ' for it, even when it has fewer rows.
        srpSommaire.CanShrink = False
        srpSommaire.Name = "srpSommaire"

        srpProduit.CanShrink = False
        srpProduit.Name = "srpProduit"

        ' Creates and adds the subreport only once; if it already exists, HeightDetail stays at
        ' zero.
        If _SommaireSubReport Is Nothing Then
            _SommaireSubReport = New PageInfo
            srpSommaire.Report = _SommaireSubReport
            srpSommaire.Report.DataSource = New DataDynamics.ActiveReports.DataSources.OleDBDataSource
            srpSommaire.Location = New System.Drawing.PointF(0!, 0!)
            srpSommaire.Size = New System.Drawing.SizeF(7.5!, System.Convert.ToSingle(HeightPageInfo * 1))
            srpSommaire.CanGrow = False
            Me.Sections("Detail1").Controls.Add(srpSommaire)
            HeightDetail = (HeightPageInfo * 1) + HeightDetail
        End If

        Dim Donnees_annees = New SqlServerCe.SqlCeCommand("SELECT COUNT(*) FROM DonneesIllust", connection)
        Dim Donnees_annees_reader As SqlServerCe.SqlCeDataReader = Donnees_annees.ExecuteReader()
        Donnees_annees_reader.Read()

        ' Rounds the row count up to whole pages of 34 rows, with at least one page: 34 rows give
        ' Int(33.99/34)+1 = 1, 35 give 2, and 0 give Int(-0.0003)+1 = 0, raised to 1.
        Dim NbPagesProduit = Math.Max(1, CInt(Int((Donnees_annees_reader.GetInt32(0) - 0.01) / 34) + 1))
        Donnees_annees_reader.Close()

        If _ProduitSubReport Is Nothing Then
            _ProduitSubReport = New ChiffreInfo
            srpProduit.Report = _ProduitSubReport
            srpProduit.Report.DataSource = New DataDynamics.ActiveReports.DataSources.OleDBDataSource
            ' Starts right below the first subreport, at 7.7 when that one was added.
            srpProduit.Location = New System.Drawing.PointF(0!, Convert.ToSingle(HeightDetail))
            srpProduit.Size = New System.Drawing.SizeF(7.5!, System.Convert.ToSingle(HeightChiffreInfo * NbPagesProduit))
            srpProduit.CanGrow = False
            Me.Sections("Detail1").Controls.Add(srpProduit)
            HeightDetail = HeightDetail + (HeightChiffreInfo * NbPagesProduit)
        End If

        ' Two product pages, for example, give 7.7 + 15.4 = 23.1.
        Detail1.Height = Convert.ToSingle(HeightDetail)

        'Specifies that the group will remain joined to its group header in any case.
        GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.All

        imgLogo.Image = My.Resources.beltaDex

        Dim TypeProduit As String
        ' Every value other than BRIMETRO shows the FRV title.
        If InfoDonnees.TypeProduit = TypeProduitID.BRIMETRO Then
            TypeProduit = "Fonds enregistré de revenu de retraite (BRIMETRO)"
        Else
            TypeProduit = "Fonds de revenu viager (FRV)"
        End If

        lblTypeIllustr.Text = TypeProduit

    End Sub

End Class
