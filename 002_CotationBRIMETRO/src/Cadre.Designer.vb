<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Cadre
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Cadre))
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.imgLogo = New DataDynamics.ActiveReports.Picture
        Me.lblTypeProduit = New DataDynamics.ActiveReports.Label
        Me.lblTypeIllustr = New DataDynamics.ActiveReports.Label
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTypeProduit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTypeIllustr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Height = 7.7!
        Me.Detail1.Name = "Detail1"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.CanGrow = False
        Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.imgLogo, Me.lblTypeProduit, Me.lblTypeIllustr})
        Me.GroupHeader1.Height = 1.0!
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.RepeatStyle = DataDynamics.ActiveReports.RepeatStyle.OnPage
        '
        'imgLogo
        '
        Me.imgLogo.Height = 0.77!
        Me.imgLogo.ImageData = CType(resources.GetObject("imgLogo.ImageData"), System.IO.Stream)
        Me.imgLogo.Left = 0.0!
        Me.imgLogo.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.imgLogo.Name = "imgLogo"
        Me.imgLogo.Top = 0.0!
        Me.imgLogo.Width = 2.88!
        '
        'lblTypeProduit
        '
        Me.lblTypeProduit.Height = 0.33!
        Me.lblTypeProduit.HyperLink = Nothing
        Me.lblTypeProduit.Left = 3.0!
        Me.lblTypeProduit.MultiLine = False
        Me.lblTypeProduit.Name = "lblTypeProduit"
        Me.lblTypeProduit.Style = "font-size: 18pt; font-weight: normal; text-align: right"
        Me.lblTypeProduit.Text = "Investissement et retraite"
        Me.lblTypeProduit.Top = 0.0!
        Me.lblTypeProduit.Width = 4.5!
        '
        'lblTypeIllustr
        '
        Me.lblTypeIllustr.Height = 0.267!
        Me.lblTypeIllustr.HyperLink = Nothing
        Me.lblTypeIllustr.Left = 2.88!
        Me.lblTypeIllustr.Name = "lblTypeIllustr"
        Me.lblTypeIllustr.Style = "font-size: 12pt; font-weight: normal; text-align: right"
        Me.lblTypeIllustr.Text = "BRIMETRO / FRV"
        Me.lblTypeIllustr.Top = 0.43!
        Me.lblTypeIllustr.Width = 4.62!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.CanGrow = False
        Me.GroupFooter1.Height = 0.0!
        Me.GroupFooter1.Name = "GroupFooter1"
        Me.GroupFooter1.Visible = False
        '
        'Cadre
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 1.16!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.5!
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: nor" & _
                    "mal; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTypeProduit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTypeIllustr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

  End Sub
  Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Friend WithEvents imgLogo As DataDynamics.ActiveReports.Picture
    Friend WithEvents lblTypeProduit As DataDynamics.ActiveReports.Label
    Friend WithEvents lblTypeIllustr As DataDynamics.ActiveReports.Label
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
End Class
