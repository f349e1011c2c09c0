<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChiffreInfo
    Inherits DataDynamics.ActiveReports.ActiveReport

    'Dispose overrides Dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Active Reports Designer
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail

    'NOTE: The following procedure is required by the Active Reports Designer
    'It can be modified using the Active Reports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ChiffreInfo))
        Me.Detail1 = New DataDynamics.ActiveReports.Detail()
        Me.txtAnnee = New DataDynamics.ActiveReports.TextBox()
        Me.txtAge = New DataDynamics.ActiveReports.TextBox()
        Me.txtSolde = New DataDynamics.ActiveReports.TextBox()
        Me.txtVers = New DataDynamics.ActiveReports.TextBox()
        Me.txtMin = New DataDynamics.ActiveReports.TextBox()
        Me.txtMax = New DataDynamics.ActiveReports.TextBox()
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader()
        Me.lblTitre = New DataDynamics.ActiveReports.Label()
        Me.lblAnnee = New DataDynamics.ActiveReports.Label()
        Me.lblAge = New DataDynamics.ActiveReports.Label()
        Me.lblSolde = New DataDynamics.ActiveReports.Label()
        Me.lblVers = New DataDynamics.ActiveReports.Label()
        Me.lblMin = New DataDynamics.ActiveReports.Label()
        Me.lblMax = New DataDynamics.ActiveReports.Label()
        Me.Line1 = New DataDynamics.ActiveReports.Line()
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter()
        CType(Me.txtAnnee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSolde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTitre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAnnee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSolde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblVers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtAnnee, Me.txtAge, Me.txtSolde, Me.txtVers, Me.txtMin, Me.txtMax})
        Me.Detail1.Height = 0.2!
        Me.Detail1.Name = "Detail1"
        '
        'txtAnnee
        '
        Me.txtAnnee.DataField = "Annee"
        Me.txtAnnee.Height = 0.1979167!
        Me.txtAnnee.Left = 0.37!
        Me.txtAnnee.Name = "txtAnnee"
        Me.txtAnnee.OutputFormat = resources.GetString("txtAnnee.OutputFormat")
        Me.txtAnnee.Style = "text-align: right"
        Me.txtAnnee.Text = "2011"
        Me.txtAnnee.Top = 2.980232E-08!
        Me.txtAnnee.Width = 0.677!
        '
        'txtAge
        '
        Me.txtAge.DataField = "Age"
        Me.txtAge.Height = 0.1979167!
        Me.txtAge.Left = 1.655!
        Me.txtAge.Name = "txtAge"
        Me.txtAge.OutputFormat = resources.GetString("txtAge.OutputFormat")
        Me.txtAge.Style = "text-align: right"
        Me.txtAge.Text = "55"
        Me.txtAge.Top = 2.980232E-08!
        Me.txtAge.Width = 0.4060005!
        '
        'txtSolde
        '
        Me.txtSolde.DataField = "Solde"
        Me.txtSolde.Height = 0.1979167!
        Me.txtSolde.Left = 2.278!
        Me.txtSolde.Name = "txtSolde"
        Me.txtSolde.OutputFormat = resources.GetString("txtSolde.OutputFormat")
        Me.txtSolde.Style = "text-align: right"
        Me.txtSolde.Text = "TextBox1"
        Me.txtSolde.Top = 0.0!
        Me.txtSolde.Width = 0.9170001!
        '
        'txtVers
        '
        Me.txtVers.DataField = "Versement"
        Me.txtVers.Height = 0.1979167!
        Me.txtVers.Left = 3.337!
        Me.txtVers.Name = "txtVers"
        Me.txtVers.OutputFormat = resources.GetString("txtVers.OutputFormat")
        Me.txtVers.Style = "text-align: right"
        Me.txtVers.Text = "TextBox1"
        Me.txtVers.Top = 0.0!
        Me.txtVers.Width = 1.270001!
        '
        'txtMin
        '
        Me.txtMin.DataField = "Minimum"
        Me.txtMin.Height = 0.1979167!
        Me.txtMin.Left = 4.81!
        Me.txtMin.Name = "txtMin"
        Me.txtMin.OutputFormat = resources.GetString("txtMin.OutputFormat")
        Me.txtMin.Style = "text-align: right"
        Me.txtMin.Text = "TextBox1"
        Me.txtMin.Top = 0.0!
        Me.txtMin.Width = 1.157!
        '
        'txtMax
        '
        Me.txtMax.DataField = "Maximum"
        Me.txtMax.Height = 0.1979167!
        Me.txtMax.Left = 6.23!
        Me.txtMax.Name = "txtMax"
        Me.txtMax.OutputFormat = resources.GetString("txtMax.OutputFormat")
        Me.txtMax.Style = "text-align: right"
        Me.txtMax.Text = "TextBox1"
        Me.txtMax.Top = 0.0!
        Me.txtMax.Width = 1.145999!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.CanGrow = False
        Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.lblTitre, Me.lblAnnee, Me.lblAge, Me.lblSolde, Me.lblVers, Me.lblMin, Me.lblMax, Me.Line1})
        Me.GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.FirstDetail
        Me.GroupHeader1.Height = 0.9!
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.RepeatStyle = DataDynamics.ActiveReports.RepeatStyle.All
        '
        'lblTitre
        '
        Me.lblTitre.Height = 0.323!
        Me.lblTitre.HyperLink = Nothing
        Me.lblTitre.Left = 0.0!
        Me.lblTitre.Name = "lblTitre"
        Me.lblTitre.Style = "font-size: 18pt; font-weight: bold; text-align: center; text-decoration: undersc" & _
            "ore"
        Me.lblTitre.Text = "Illustration"
        Me.lblTitre.Top = 0.0!
        Me.lblTitre.Width = 7.5!
        '
        'lblAnnee
        '
        Me.lblAnnee.Height = 0.364!
        Me.lblAnnee.HyperLink = Nothing
        Me.lblAnnee.Left = 0.37!
        Me.lblAnnee.Name = "lblAnnee"
        Me.lblAnnee.Style = "text-align: right; vertical-align: middle"
        Me.lblAnnee.Text = "Année"
        Me.lblAnnee.Top = 0.48!
        Me.lblAnnee.Width = 0.677!
        '
        'lblAge
        '
        Me.lblAge.Height = 0.364!
        Me.lblAge.HyperLink = Nothing
        Me.lblAge.Left = 1.152!
        Me.lblAge.Name = "lblAge"
        Me.lblAge.Style = "text-align: right"
        Me.lblAge.Text = "Âge " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(au 1er janvier)"
        Me.lblAge.Top = 0.48!
        Me.lblAge.Width = 0.979!
        '
        'lblSolde
        '
        Me.lblSolde.Height = 0.364!
        Me.lblSolde.HyperLink = Nothing
        Me.lblSolde.Left = 2.233!
        Me.lblSolde.Name = "lblSolde"
        Me.lblSolde.Style = "text-align: right; vertical-align: middle"
        Me.lblSolde.Text = "Solde " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(au 1er janvier)"
        Me.lblSolde.Top = 0.48!
        Me.lblSolde.Width = 1.032!
        '
        'lblVers
        '
        Me.lblVers.Height = 0.364!
        Me.lblVers.HyperLink = Nothing
        Me.lblVers.Left = 3.387!
        Me.lblVers.Name = "lblVers"
        Me.lblVers.Style = "text-align: right"
        Me.lblVers.Text = "Versement demandé"
        Me.lblVers.Top = 0.48!
        Me.lblVers.Width = 1.27!
        '
        'lblMin
        '
        Me.lblMin.Height = 0.364!
        Me.lblMin.HyperLink = Nothing
        Me.lblMin.Left = 4.747!
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Style = "text-align: right"
        Me.lblMin.Text = "Versement minimum"
        Me.lblMin.Top = 0.48!
        Me.lblMin.Width = 1.27!
        '
        'lblMax
        '
        Me.lblMax.Height = 0.364!
        Me.lblMax.HyperLink = Nothing
        Me.lblMax.Left = 6.126!
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Style = "text-align: right"
        Me.lblMax.Text = "Versement maximum"
        Me.lblMax.Top = 0.48!
        Me.lblMax.Width = 1.3!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.87!
        Me.Line1.Width = 7.5!
        Me.Line1.X1 = 0.0!
        Me.Line1.X2 = 7.5!
        Me.Line1.Y1 = 0.87!
        Me.Line1.Y2 = 0.87!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0.0!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'ChiffreInfo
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
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal" & _
                    "; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.txtAnnee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSolde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTitre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAnnee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSolde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblVers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents lblTitre As DataDynamics.ActiveReports.Label
    Private WithEvents lblAnnee As DataDynamics.ActiveReports.Label
    Private WithEvents lblAge As DataDynamics.ActiveReports.Label
    Private WithEvents lblSolde As DataDynamics.ActiveReports.Label
    Private WithEvents lblVers As DataDynamics.ActiveReports.Label
    Private WithEvents lblMin As DataDynamics.ActiveReports.Label
    Private WithEvents lblMax As DataDynamics.ActiveReports.Label
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
    Private WithEvents txtAnnee As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtAge As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtSolde As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtVers As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtMin As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtMax As DataDynamics.ActiveReports.TextBox
End Class
