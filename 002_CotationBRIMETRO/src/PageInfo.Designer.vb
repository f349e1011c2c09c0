<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PageInfo
    Inherits DataDynamics.ActiveReports.ActiveReport

    'ActiveReport overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If (disposing) Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReport Designer
    'It can be modified using the ActiveReport Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PageInfo))
    Me.Detail1 = New DataDynamics.ActiveReports.Detail
    Me.txtDuree = New DataDynamics.ActiveReports.TextBox
    Me.txtMontant = New DataDynamics.ActiveReports.TextBox
    Me.txtTaux = New DataDynamics.ActiveReports.TextBox
    Me.lblListe = New DataDynamics.ActiveReports.Label
    Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
    Me.lblClient = New DataDynamics.ActiveReports.Label
    Me.lblSexeConj = New DataDynamics.ActiveReports.Label
    Me.lblNom = New DataDynamics.ActiveReports.Label
    Me.lblDDN = New DataDynamics.ActiveReports.Label
    Me.lblDDNConj = New DataDynamics.ActiveReports.Label
    Me.lblConjoint = New DataDynamics.ActiveReports.Label
    Me.lblNomConj = New DataDynamics.ActiveReports.Label
    Me.lblSexe = New DataDynamics.ActiveReports.Label
    Me.lblProv = New DataDynamics.ActiveReports.Label
    Me.lblPlacement = New DataDynamics.ActiveReports.Label
    Me.Label1 = New DataDynamics.ActiveReports.Label
    Me.lblDateTaux = New DataDynamics.ActiveReports.Label
    Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
    Me.lblInfo = New DataDynamics.ActiveReports.Label
    Me.lblEmission = New DataDynamics.ActiveReports.Label
    Me.LblDateVers = New DataDynamics.ActiveReports.Label
    Me.lblDepotTot = New DataDynamics.ActiveReports.Label
    Me.lblAge = New DataDynamics.ActiveReports.Label
    Me.lblFrequence = New DataDynamics.ActiveReports.Label
    Me.lblVers = New DataDynamics.ActiveReports.Label
    Me.lblIndexation = New DataDynamics.ActiveReports.Label
    CType(Me.txtDuree, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtMontant, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtTaux, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblListe, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblClient, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblSexeConj, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblNom, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblDDN, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblDDNConj, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblConjoint, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblNomConj, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblSexe, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblProv, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblPlacement, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblDateTaux, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblEmission, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LblDateVers, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblDepotTot, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblAge, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblFrequence, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblVers, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lblIndexation, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
    '
    'Detail1
    '
    Me.Detail1.ColumnSpacing = 0.0!
    Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtDuree, Me.txtMontant, Me.txtTaux, Me.lblListe})
    Me.Detail1.Height = 0.21!
    Me.Detail1.Name = "Detail1"
    '
    'txtDuree
    '
    Me.txtDuree.DataField = "Duree"
    Me.txtDuree.Height = 0.1979167!
    Me.txtDuree.Left = 5.698!
    Me.txtDuree.Name = "txtDuree"
    Me.txtDuree.OutputFormat = resources.GetString("txtDuree.OutputFormat")
    Me.txtDuree.Text = "TextBox1"
    Me.txtDuree.Top = 2.793968E-09!
    Me.txtDuree.Visible = False
    Me.txtDuree.Width = 0.5!
    '
    'txtMontant
    '
    Me.txtMontant.DataField = "Montant"
    Me.txtMontant.Height = 0.1979167!
    Me.txtMontant.Left = 6.198!
    Me.txtMontant.Name = "txtMontant"
    Me.txtMontant.OutputFormat = resources.GetString("txtMontant.OutputFormat")
    Me.txtMontant.Text = "TextBox1"
    Me.txtMontant.Top = 0!
    Me.txtMontant.Visible = False
    Me.txtMontant.Width = 0.5!
    '
    'txtTaux
    '
    Me.txtTaux.DataField = "Taux"
    Me.txtTaux.Height = 0.1979167!
    Me.txtTaux.Left = 6.698!
    Me.txtTaux.Name = "txtTaux"
    Me.txtTaux.OutputFormat = resources.GetString("txtTaux.OutputFormat")
    Me.txtTaux.Text = "TextBox1"
    Me.txtTaux.Top = 0!
    Me.txtTaux.Visible = False
    Me.txtTaux.Width = 0.5!
    '
    'lblListe
    '
    Me.lblListe.Height = 0.21!
    Me.lblListe.HyperLink = Nothing
    Me.lblListe.Left = 0.5!
    Me.lblListe.Name = "lblListe"
    Me.lblListe.Style = ""
    Me.lblListe.Text = "Province : "
    Me.lblListe.Top = 0!
    Me.lblListe.Width = 5.01!
    '
    'GroupHeader1
    '
    Me.GroupHeader1.CanGrow = False
    Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.lblClient, Me.lblSexeConj, Me.lblNom, Me.lblDDN, Me.lblDDNConj, Me.lblConjoint, Me.lblNomConj, Me.lblSexe, Me.lblProv, Me.lblPlacement, Me.Label1, Me.lblDateTaux})
    Me.GroupHeader1.Height = 2.56!
    Me.GroupHeader1.Name = "GroupHeader1"
    '
    'lblClient
    '
    Me.lblClient.Height = 0.21!
    Me.lblClient.HyperLink = Nothing
    Me.lblClient.Left = 0.5!
    Me.lblClient.Name = "lblClient"
    Me.lblClient.Style = "font-size: 12pt; font-weight: bold; text-decoration: underline"
    Me.lblClient.Text = "Client"
    Me.lblClient.Top = 0.57!
    Me.lblClient.Width = 1.0!
    '
    'lblSexeConj
    '
    Me.lblSexeConj.Height = 0.21!
    Me.lblSexeConj.HyperLink = Nothing
    Me.lblSexeConj.Left = 4.0!
    Me.lblSexeConj.Name = "lblSexeConj"
    Me.lblSexeConj.Style = ""
    Me.lblSexeConj.Text = "Sexe : "
    Me.lblSexeConj.Top = 1.25!
    Me.lblSexeConj.Width = 3.0!
    '
    'lblNom
    '
    Me.lblNom.Height = 0.21!
    Me.lblNom.HyperLink = Nothing
    Me.lblNom.Left = 0.5!
    Me.lblNom.Name = "lblNom"
    Me.lblNom.Style = ""
    Me.lblNom.Text = "Nom : "
    Me.lblNom.Top = 0.83!
    Me.lblNom.Width = 3.0!
    '
    'lblDDN
    '
    Me.lblDDN.Height = 0.21!
    Me.lblDDN.HyperLink = Nothing
    Me.lblDDN.Left = 0.5!
    Me.lblDDN.Name = "lblDDN"
    Me.lblDDN.Style = ""
    Me.lblDDN.Text = "Date de naissance : "
    Me.lblDDN.Top = 1.04!
    Me.lblDDN.Width = 3.0!
    '
    'lblDDNConj
    '
    Me.lblDDNConj.Height = 0.21!
    Me.lblDDNConj.HyperLink = Nothing
    Me.lblDDNConj.Left = 4.0!
    Me.lblDDNConj.Name = "lblDDNConj"
    Me.lblDDNConj.Style = ""
    Me.lblDDNConj.Text = "Date de naissance : "
    Me.lblDDNConj.Top = 1.04!
    Me.lblDDNConj.Width = 3.0!
    '
    'lblConjoint
    '
    Me.lblConjoint.Height = 0.21!
    Me.lblConjoint.HyperLink = Nothing
    Me.lblConjoint.Left = 4.0!
    Me.lblConjoint.Name = "lblConjoint"
    Me.lblConjoint.Style = "font-size: 12pt; font-weight: bold; text-decoration: underline"
    Me.lblConjoint.Text = "Conjoint"
    Me.lblConjoint.Top = 0.57!
    Me.lblConjoint.Width = 1.105!
    '
    'lblNomConj
    '
    Me.lblNomConj.Height = 0.21!
    Me.lblNomConj.HyperLink = Nothing
    Me.lblNomConj.Left = 4.0!
    Me.lblNomConj.Name = "lblNomConj"
    Me.lblNomConj.Style = ""
    Me.lblNomConj.Text = "Nom : "
    Me.lblNomConj.Top = 0.83!
    Me.lblNomConj.Width = 3.0!
    '
    'lblSexe
    '
    Me.lblSexe.Height = 0.21!
    Me.lblSexe.HyperLink = Nothing
    Me.lblSexe.Left = 0.5!
    Me.lblSexe.Name = "lblSexe"
    Me.lblSexe.Style = ""
    Me.lblSexe.Text = "Sexe : "
    Me.lblSexe.Top = 1.25!
    Me.lblSexe.Width = 3.0!
    '
    'lblProv
    '
    Me.lblProv.Height = 0.21!
    Me.lblProv.HyperLink = Nothing
    Me.lblProv.Left = 0.5!
    Me.lblProv.Name = "lblProv"
    Me.lblProv.Style = ""
    Me.lblProv.Text = "Province : "
    Me.lblProv.Top = 1.46!
    Me.lblProv.Width = 3.0!
    '
    'lblPlacement
    '
    Me.lblPlacement.Height = 0.21!
    Me.lblPlacement.HyperLink = Nothing
    Me.lblPlacement.Left = 0.5!
    Me.lblPlacement.Name = "lblPlacement"
    Me.lblPlacement.Style = "font-size: 12pt; font-weight: bold; text-decoration: underline"
    Me.lblPlacement.Text = "Répartition des actifs"
    Me.lblPlacement.Top = 2.02!
    Me.lblPlacement.Width = 2.833!
    '
    'Label1
    '
    Me.Label1.Height = 0.32!
    Me.Label1.HyperLink = Nothing
    Me.Label1.Left = 0!
    Me.Label1.Name = "Label1"
    Me.Label1.Style = "font-size: 18pt; font-weight: bold; text-align: center; text-decoration: unde" & _
        "rline"
    Me.Label1.Text = "Illustration"
    Me.Label1.Top = 0!
    Me.Label1.Width = 7.5!
    '
    'lblDateTaux
    '
    Me.lblDateTaux.Height = 0.21!
    Me.lblDateTaux.HyperLink = Nothing
    Me.lblDateTaux.Left = 0.5!
    Me.lblDateTaux.Name = "lblDateTaux"
    Me.lblDateTaux.Style = ""
    Me.lblDateTaux.Text = "Taux en vigueur depuis le "
    Me.lblDateTaux.Top = 2.28!
    Me.lblDateTaux.Width = 6.5!
    '
    'GroupFooter1
    '
    Me.GroupFooter1.CanGrow = False
    Me.GroupFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.lblInfo, Me.lblEmission, Me.LblDateVers, Me.lblDepotTot, Me.lblAge, Me.lblFrequence, Me.lblVers, Me.lblIndexation})
    Me.GroupFooter1.Height = 2.160417!
    Me.GroupFooter1.Name = "GroupFooter1"
    '
    'lblInfo
    '
    Me.lblInfo.Height = 0.21!
    Me.lblInfo.HyperLink = Nothing
    Me.lblInfo.Left = 0.5!
    Me.lblInfo.Name = "lblInfo"
    Me.lblInfo.Style = "font-size: 12pt; font-weight: bold; text-decoration: underline"
    Me.lblInfo.Text = "Informations sur le "
    Me.lblInfo.Top = 0.63!
    Me.lblInfo.Width = 3.052!
    '
    'lblEmission
    '
    Me.lblEmission.Height = 0.21!
    Me.lblEmission.HyperLink = Nothing
    Me.lblEmission.Left = 0.5!
    Me.lblEmission.Name = "lblEmission"
    Me.lblEmission.Style = ""
    Me.lblEmission.Text = "Date d'entrée des fonds : "
    Me.lblEmission.Top = 0.89!
    Me.lblEmission.Width = 6.5!
    '
    'LblDateVers
    '
    Me.LblDateVers.Height = 0.21!
    Me.LblDateVers.HyperLink = Nothing
    Me.LblDateVers.Left = 0.5!
    Me.LblDateVers.Name = "LblDateVers"
    Me.LblDateVers.Style = ""
    Me.LblDateVers.Text = "Date du premier versement : "
    Me.LblDateVers.Top = 1.1!
    Me.LblDateVers.Width = 6.5!
    '
    'lblDepotTot
    '
    Me.lblDepotTot.Height = 0.21!
    Me.lblDepotTot.HyperLink = Nothing
    Me.lblDepotTot.Left = 0.5!
    Me.lblDepotTot.Name = "lblDepotTot"
    Me.lblDepotTot.Style = ""
    Me.lblDepotTot.Text = "Somme des dépôts : "
    Me.lblDepotTot.Top = 0.07!
    Me.lblDepotTot.Width = 6.5!
    '
    'lblAge
    '
    Me.lblAge.Height = 0.21!
    Me.lblAge.HyperLink = Nothing
    Me.lblAge.Left = 0.5!
    Me.lblAge.Name = "lblAge"
    Me.lblAge.Style = ""
    Me.lblAge.Text = "Versement annuel minimal établi sur l'âge de : "
    Me.lblAge.Top = 1.31!
    Me.lblAge.Width = 6.5!
    '
    'lblFrequence
    '
    Me.lblFrequence.Height = 0.21!
    Me.lblFrequence.HyperLink = Nothing
    Me.lblFrequence.Left = 0.5!
    Me.lblFrequence.Name = "lblFrequence"
    Me.lblFrequence.Style = ""
    Me.lblFrequence.Text = "Fréquence des versements : "
    Me.lblFrequence.Top = 1.52!
    Me.lblFrequence.Width = 6.5!
    '
    'lblVers
    '
    Me.lblVers.Height = 0.21!
    Me.lblVers.HyperLink = Nothing
    Me.lblVers.Left = 0.5!
    Me.lblVers.Name = "lblVers"
    Me.lblVers.Style = ""
    Me.lblVers.Text = "Versement demandé : "
    Me.lblVers.Top = 1.73!
    Me.lblVers.Width = 6.5!
    '
    'lblIndexation
    '
    Me.lblIndexation.Height = 0.21!
    Me.lblIndexation.HyperLink = Nothing
    Me.lblIndexation.Left = 0.5!
    Me.lblIndexation.Name = "lblIndexation"
    Me.lblIndexation.Style = ""
    Me.lblIndexation.Text = "Taux d'indexation des versements : "
    Me.lblIndexation.Top = 1.94!
    Me.lblIndexation.Width = 6.5!
    '
    'PageInfo
    '
    Me.MasterReport = False
    Me.PageSettings.Margins.Bottom = 1.16!
    Me.PageSettings.Margins.Left = 0.5!
    Me.PageSettings.Margins.Right = 0.5!
    Me.PageSettings.Margins.Top = 1.5!
    Me.PageSettings.PaperHeight = 11.0!
    Me.PageSettings.PaperWidth = 8.5!
    Me.PrintWidth = 7.5!
    Me.Sections.Add(Me.GroupHeader1)
    Me.Sections.Add(Me.Detail1)
    Me.Sections.Add(Me.GroupFooter1)
    Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
            "l; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
    Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
    Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
            "lic", "Heading2", "Normal"))
    Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
    CType(Me.txtDuree, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtMontant, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtTaux, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblListe, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblClient, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblSexeConj, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblNom, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblDDN, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblDDNConj, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblConjoint, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblNomConj, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblSexe, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblProv, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblPlacement, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblDateTaux, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblEmission, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LblDateVers, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblDepotTot, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblAge, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblFrequence, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblVers, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lblIndexation, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

  End Sub
  Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
  Private WithEvents txtDuree As DataDynamics.ActiveReports.TextBox
  Private WithEvents txtMontant As DataDynamics.ActiveReports.TextBox
  Private WithEvents txtTaux As DataDynamics.ActiveReports.TextBox
  Private WithEvents lblListe As DataDynamics.ActiveReports.Label
  Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
  Private WithEvents lblClient As DataDynamics.ActiveReports.Label
  Private WithEvents lblSexeConj As DataDynamics.ActiveReports.Label
  Private WithEvents lblNom As DataDynamics.ActiveReports.Label
  Private WithEvents lblDDN As DataDynamics.ActiveReports.Label
  Private WithEvents lblDDNConj As DataDynamics.ActiveReports.Label
  Private WithEvents lblConjoint As DataDynamics.ActiveReports.Label
  Private WithEvents lblNomConj As DataDynamics.ActiveReports.Label
  Private WithEvents lblSexe As DataDynamics.ActiveReports.Label
  Private WithEvents lblProv As DataDynamics.ActiveReports.Label
  Private WithEvents lblPlacement As DataDynamics.ActiveReports.Label
  Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
  Private WithEvents lblInfo As DataDynamics.ActiveReports.Label
  Private WithEvents lblEmission As DataDynamics.ActiveReports.Label
  Private WithEvents LblDateVers As DataDynamics.ActiveReports.Label
  Private WithEvents lblDepotTot As DataDynamics.ActiveReports.Label
  Private WithEvents lblAge As DataDynamics.ActiveReports.Label
  Private WithEvents lblFrequence As DataDynamics.ActiveReports.Label
  Private WithEvents lblVers As DataDynamics.ActiveReports.Label
  Private WithEvents Label1 As DataDynamics.ActiveReports.Label
  Private WithEvents lblDateTaux As DataDynamics.ActiveReports.Label
  Private WithEvents lblIndexation As DataDynamics.ActiveReports.Label
End Class
