<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RapportMaster
    Inherits DataDynamics.ActiveReports.ActiveReport

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RapportMaster))
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.lblGarantie = New DataDynamics.ActiveReports.Label
        Me.lblSEO = New DataDynamics.ActiveReports.Label
        Me.infDate = New DataDynamics.ActiveReports.ReportInfo
        Me.infPage = New DataDynamics.ActiveReports.ReportInfo
        Me.lblNomCourtier = New DataDynamics.ActiveReports.Label
        Me.lblTelCourtier = New DataDynamics.ActiveReports.Label
        Me.Label3 = New DataDynamics.ActiveReports.Label
        Me.Label7 = New DataDynamics.ActiveReports.Label
        Me.shpAlert = New DataDynamics.ActiveReports.Shape
        Me.lblAlert = New DataDynamics.ActiveReports.Label
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
        Me.ReportHeader1 = New DataDynamics.ActiveReports.ReportHeader
        Me.imgLogo = New DataDynamics.ActiveReports.Picture
        Me.lblIllustration = New DataDynamics.ActiveReports.Label
        Me.lblDate = New DataDynamics.ActiveReports.ReportInfo
        Me.txtPresPar = New DataDynamics.ActiveReports.TextBox
        Me.txtPresA = New DataDynamics.ActiveReports.TextBox
        Me.ReportFooter1 = New DataDynamics.ActiveReports.ReportFooter
        CType(Me.lblGarantie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSEO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.infDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.infPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNomCourtier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTelCourtier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblIllustration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPresPar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPresA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Height = 8.7!
        Me.Detail1.Name = "Detail1"
        '
        'PageHeader1
        '
        Me.PageHeader1.CanGrow = False
        Me.PageHeader1.Height = 0.0!
        Me.PageHeader1.Name = "PageHeader1"
        Me.PageHeader1.Visible = False
        '
        'PageFooter1
        '
        Me.PageFooter1.CanGrow = False
        Me.PageFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.lblGarantie, Me.lblSEO, Me.infDate, Me.infPage, Me.lblNomCourtier, Me.lblTelCourtier, Me.Label3, Me.Label7, Me.shpAlert, Me.lblAlert})
        Me.PageFooter1.Height = 1.3!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'lblGarantie
        '
        Me.lblGarantie.Height = 0.175!
        Me.lblGarantie.HyperLink = Nothing
        Me.lblGarantie.Left = 0.0!
        Me.lblGarantie.LineSpacing = 1.0!
        Me.lblGarantie.Name = "lblGarantie"
        Me.lblGarantie.Style = "font-family: Arial; font-size: 8.25pt; font-weight: bold; text-align: center; dd" & _
            "o-char-set: 0"
        Me.lblGarantie.Text = "Cette présentation n'engage pas la responsabilité de la Compagnie. Seule la polic" & _
            "e, une fois émise, sera contractuelle."
        Me.lblGarantie.Top = 0.7500001!
        Me.lblGarantie.Width = 7.5!
        '
        'lblSEO
        '
        Me.lblSEO.Height = 0.18!
        Me.lblSEO.HyperLink = Nothing
        Me.lblSEO.Left = 2.65!
        Me.lblSEO.Name = "lblSEO"
        Me.lblSEO.Style = "font-size: 8.25pt; text-align: center"
        Me.lblSEO.Text = "S.E.O"
        Me.lblSEO.Top = 0.9400004!
        Me.lblSEO.Width = 2.2!
        '
        'infDate
        '
        Me.infDate.FormatString = "{RunDateTime:yyyy/MM/dd}"
        Me.infDate.Height = 0.18!
        Me.infDate.Left = 4.85!
        Me.infDate.Name = "infDate"
        Me.infDate.Style = "font-size: 8pt; text-align: right; ddo-char-set: 1"
        Me.infDate.Top = 1.12!
        Me.infDate.Width = 2.65!
        '
        'infPage
        '
        Me.infPage.FormatString = "Page {PageNumber} de {PageCount}"
        Me.infPage.Height = 0.1800001!
        Me.infPage.Left = 2.65!
        Me.infPage.Name = "infPage"
        Me.infPage.Style = "font-size: 8pt; text-align: center; ddo-char-set: 1"
        Me.infPage.Top = 1.12!
        Me.infPage.Width = 2.2!
        '
        'lblNomCourtier
        '
        Me.lblNomCourtier.Height = 0.18!
        Me.lblNomCourtier.HyperLink = Nothing
        Me.lblNomCourtier.Left = 0.0!
        Me.lblNomCourtier.Name = "lblNomCourtier"
        Me.lblNomCourtier.Style = "font-size: 8.25pt; ddo-char-set: 1"
        Me.lblNomCourtier.Text = "Conseiller : "
        Me.lblNomCourtier.Top = 0.9400001!
        Me.lblNomCourtier.Width = 2.65!
        '
        'lblTelCourtier
        '
        Me.lblTelCourtier.Height = 0.18!
        Me.lblTelCourtier.HyperLink = Nothing
        Me.lblTelCourtier.Left = 0.0!
        Me.lblTelCourtier.Name = "lblTelCourtier"
        Me.lblTelCourtier.Style = "font-size: 8.25pt; ddo-char-set: 1"
        Me.lblTelCourtier.Text = "Téléphone : "
        Me.lblTelCourtier.Top = 1.12!
        Me.lblTelCourtier.Width = 2.65!
        '
        'Label3
        '
        Me.Label3.Height = 0.18!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 4.85!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 1"
        Me.Label3.Text = "Version 2014-11"
        Me.Label3.Top = 0.9400005!
        Me.Label3.Width = 2.65!
        '
        'Label7
        '
        Me.Label7.Height = 0.55!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.52!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 8.25pt; ddo-char-set: 1"
        Me.Label7.Text = resources.GetString("Label7.Text")
        Me.Label7.Top = 0.098!
        Me.Label7.Width = 4.39!
        '
        'shpAlert
        '
        Me.shpAlert.BackColor = System.Drawing.Color.Red
        Me.shpAlert.Height = 0.7500001!
        Me.shpAlert.Left = 4.91!
        Me.shpAlert.Name = "shpAlert"
        Me.shpAlert.RoundingRadius = 9.999999!
        Me.shpAlert.Style = DataDynamics.ActiveReports.ShapeType.RoundRect
        Me.shpAlert.Top = 0.0!
        Me.shpAlert.Width = 2.59!
        '
        'lblAlert
        '
        Me.lblAlert.Height = 0.7500001!
        Me.lblAlert.HyperLink = Nothing
        Me.lblAlert.Left = 4.91!
        Me.lblAlert.LineSpacing = 1.0!
        Me.lblAlert.Name = "lblAlert"
        Me.lblAlert.Style = "color: White; font-family: Arial; font-size: 8.25pt; font-weight: bold; text-align" & _
            ": justify; ddo-char-set: 0"
        Me.lblAlert.Text = "Au moment d’entrer les données de cette illustration, vous n’étiez pas connectés à" & _
            " Internet. Il est possible que les taux d’intérêt aient changé depuis la derniè" & _
            "re mise à jour automatique."
        Me.lblAlert.Top = 0.0!
        Me.lblAlert.Width = 2.59!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.CanGrow = False
        Me.GroupHeader1.Height = 0.0!
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.Visible = False
        '
        'GroupFooter1
        '
        Me.GroupFooter1.CanGrow = False
        Me.GroupFooter1.Height = 0.0!
        Me.GroupFooter1.Name = "GroupFooter1"
        Me.GroupFooter1.Visible = False
        '
        'ReportHeader1
        '
        Me.ReportHeader1.CanGrow = False
        Me.ReportHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.imgLogo, Me.lblIllustration, Me.lblDate, Me.txtPresPar, Me.txtPresA})
        Me.ReportHeader1.Height = 10.0!
        Me.ReportHeader1.Name = "ReportHeader1"
        Me.ReportHeader1.Visible = False
        '
        'imgLogo
        '
        Me.imgLogo.Height = 10.0!
        Me.imgLogo.ImageData = CType(resources.GetObject("imgLogo.ImageData"), System.IO.Stream)
        Me.imgLogo.Left = 0.0!
        Me.imgLogo.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.imgLogo.Name = "imgLogo"
        Me.imgLogo.Top = 0.0!
        Me.imgLogo.Width = 7.5!
        '
        'lblIllustration
        '
        Me.lblIllustration.Height = 0.1979167!
        Me.lblIllustration.HyperLink = Nothing
        Me.lblIllustration.Left = 0.177!
        Me.lblIllustration.Name = "lblIllustration"
        Me.lblIllustration.Style = "font-size: 9.75pt; font-weight: bold"
        Me.lblIllustration.Text = "ILLUSTRATION"
        Me.lblIllustration.Top = 7.687!
        Me.lblIllustration.Width = 1.718917!
        '
        'lblDate
        '
        Me.lblDate.FormatString = "Date : {RunDateTime:yyyy/MM/dd}"
        Me.lblDate.Height = 0.1980009!
        Me.lblDate.Left = 0.177!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-size: 9.75pt; text-align: left; ddo-char-set: 0"
        Me.lblDate.Top = 8.574!
        Me.lblDate.Width = 3.1!
        '
        'txtPresPar
        '
        Me.txtPresPar.Height = 0.198!
        Me.txtPresPar.Left = 0.177!
        Me.txtPresPar.MultiLine = False
        Me.txtPresPar.Name = "txtPresPar"
        Me.txtPresPar.Style = "font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPresPar.Text = "Présentée par : "
        Me.txtPresPar.Top = 8.271001!
        Me.txtPresPar.Width = 6.698!
        '
        'txtPresA
        '
        Me.txtPresA.Height = 0.1979999!
        Me.txtPresA.Left = 0.177!
        Me.txtPresA.MultiLine = False
        Me.txtPresA.Name = "txtPresA"
        Me.txtPresA.Style = "font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPresA.Text = "Présentée à : "
        Me.txtPresA.Top = 7.99!
        Me.txtPresA.Width = 6.698!
        '
        'ReportFooter1
        '
        Me.ReportFooter1.CanGrow = False
        Me.ReportFooter1.Height = 0.0!
        Me.ReportFooter1.Name = "ReportFooter1"
        Me.ReportFooter1.Visible = False
        '
        'RapportMaster
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.500001!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader1)
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-style: normal; text-decoration: none; font-weight: normal; color: Black; f" & _
                    "ont-size: 8pt; font-family: ""Arial""; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold; ddo-char-set: 204", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic; ddo-char-set: 204", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold; ddo-char-set: 204", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-style: normal; text-decoration: none; color: Black; font-size: 8pt; font-we" & _
                    "ight: bold; font-family: ""Arial""; ddo-char-set: 0", "Essai"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("ddo-char-set: 204; font-size: 10pt", "ee", "Normal"))
        CType(Me.lblGarantie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSEO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.infDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.infPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNomCourtier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTelCourtier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAlert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblIllustration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPresPar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPresA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    Friend WithEvents lblGarantie As DataDynamics.ActiveReports.Label
    Friend WithEvents lblSEO As DataDynamics.ActiveReports.Label
    Friend WithEvents infDate As DataDynamics.ActiveReports.ReportInfo
    Friend WithEvents infPage As DataDynamics.ActiveReports.ReportInfo
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents ReportHeader1 As DataDynamics.ActiveReports.ReportHeader
    Private WithEvents ReportFooter1 As DataDynamics.ActiveReports.ReportFooter
    Friend WithEvents imgLogo As DataDynamics.ActiveReports.Picture
    Private WithEvents lblIllustration As DataDynamics.ActiveReports.Label
    Friend WithEvents lblDate As DataDynamics.ActiveReports.ReportInfo
    Friend WithEvents txtPresPar As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtPresA As DataDynamics.ActiveReports.TextBox
    Private WithEvents lblNomCourtier As DataDynamics.ActiveReports.Label
    Private WithEvents lblTelCourtier As DataDynamics.ActiveReports.Label
    Private WithEvents Label3 As DataDynamics.ActiveReports.Label
    Private WithEvents Label7 As DataDynamics.ActiveReports.Label
    Private WithEvents lblAlert As DataDynamics.ActiveReports.Label
    Private WithEvents shpAlert As DataDynamics.ActiveReports.Shape
End Class
