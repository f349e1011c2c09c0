' Designer-generated half of the main menu form: it declares the toolbar buttons, menu items,
' panels, labels, date pickers and rate inputs as WithEvents fields, and releases the designer's
' component container when the form is disposed. It also holds the form's state fields and Win32
' GDI imports for reading display settings through a device context.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form cleanup still runs even if disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose, not from the finalizer, and
            ' components can be Nothing when the designer created no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the partial class bind directly to these
    ''' controls' events.
    ''' </summary>
    Friend WithEvents tlbCourtier As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbAPropos As System.Windows.Forms.ToolStripButton
    Friend WithEvents ProgBarRapport As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents pnlRentier As System.Windows.Forms.Panel
    Friend WithEvents lblRentier As System.Windows.Forms.Label
    Friend WithEvents lblProv As System.Windows.Forms.Label
    Friend WithEvents lblSexe As System.Windows.Forms.Label
    Friend WithEvents lblNom As System.Windows.Forms.Label
    Friend WithEvents lblDDN As System.Windows.Forms.Label
    Friend WithEvents pnlConjoint As System.Windows.Forms.Panel
    Friend WithEvents lblDepots As System.Windows.Forms.Label
    Friend WithEvents pnlProduit As System.Windows.Forms.Panel
    Friend WithEvents lblProduit As System.Windows.Forms.Label
    Friend WithEvents pnlRente As System.Windows.Forms.Panel
    Friend WithEvents lblRente As System.Windows.Forms.Label
    ''' <summary>
    ''' These pickers are the NouveauDateTimePicker type, not the standard Windows Forms
    ''' DateTimePicker.
    ''' </summary>
    Friend WithEvents dtpDDN As NouveauDateTimePicker.DateTimePicker
    Friend WithEvents dtpDDNConj As NouveauDateTimePicker.DateTimePicker
    Friend WithEvents dtpEmission As NouveauDateTimePicker.DateTimePicker
    Friend WithEvents dtpDateVers As NouveauDateTimePicker.DateTimePicker
    Friend WithEvents tlbDefinir As System.Windows.Forms.ToolStripButton
    Friend WithEvents smChiffrier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlbChiffrier As System.Windows.Forms.ToolStripButton
    Friend WithEvents smEnregistrer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlbOuvrir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbEnregistrer As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTauxVar As System.Windows.Forms.TextBox
    Friend WithEvents chkIndex As System.Windows.Forms.CheckBox
    Friend WithEvents txtIndex As System.Windows.Forms.TextBox
    Friend WithEvents chk6Var As System.Windows.Forms.CheckBox
    Friend WithEvents lblDepotVar As System.Windows.Forms.Label
    Friend WithEvents txt6Var As System.Windows.Forms.TextBox
    Friend WithEvents lblTauxVar As System.Windows.Forms.Label

    ''' <summary>
    ''' 88 is the Win32 GetDeviceCaps index for horizontal logical pixels per inch, and 96 is the
    ''' value returned at the standard small-font display setting.
    ''' </summary>
    Public Const LOGPIXELSX As Integer = 88
    Public Const SmallFont As Integer = 96
    ''' <summary>
    ''' These fields are not initialized here and stay Nothing until the class assigns them.
    ''' </summary>
    Private mUpdater As Updater
    Private rpt As RapportMaster
    Private VisionneurPdf As DataDynamics.ActiveReports.Viewer.Viewer
    Private InfoTaux As MenuManager.DonneesTaux

    ''' <summary>
    ''' nIndex selects which capability is returned, for example LOGPIXELSX gives the horizontal DPI
    ''' of hDC.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("Gdi32.dll")> Public Shared Function GetDeviceCaps(ByVal hDC As IntPtr, ByVal nIndex As Integer) As Integer
    End Function
    ''' <summary>
    ''' Passing IntPtr.Zero for devMode uses the driver's default settings, and every handle
    ''' returned here must later be released with DeleteDC.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("Gdi32.dll")> Public Shared Function CreateDC(ByVal lpszDriver As String, ByVal lpszDeviceName As String, ByVal lpszOutput As String, ByVal devMode As IntPtr) As IntPtr
    End Function
    ''' <summary>
    ''' Returns False when the device context could not be deleted.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("Gdi32.dll")> Public Shared Function DeleteDC(ByVal hDC As IntPtr) As Boolean
    End Function

End Class
