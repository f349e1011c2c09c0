' Sets up and fills the main quotation form when it starts, and tidies up when it closes. The
' constructor loads the factor table, builds the updater and sets up the PDF exporter. On load,
' the form shrinks fonts to match the screen DPI and checks for updates if a network is available.
' It then copies rates from the second component into InfoTaux and InfoDonnees, fills the combo
' boxes, pushes the stored values into the controls and computes the annuity. When the form
' closes, it saves the temporary-file counter and deletes the "UV<n>.pdf" files numbered from the
' start counter up to the current one.
Imports System.Math
Imports System.IO
Imports DataDynamics.ActiveReports.Export.Pdf

Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

#Region "Common dialog et plus"
    ''' <summary>
    ''' Opens a device context on the display, reads the capability chosen by logPixelOrientation
    ''' (for example LOGPIXELSX) and releases the context before returning.
    ''' </summary>
    Public Function DPI(ByVal logPixelOrientation As Integer) As Integer
        Dim pixel As IntPtr = CreateDC("DISPLAY", Nothing, Nothing, IntPtr.Zero)
        DPI = GetDeviceCaps(pixel, logPixelOrientation)
        DeleteDC(pixel)
    End Function
#End Region

    ''' <summary>
    ''' Set to True while the code itself fills controls and back to False when done; it is Public
    ''' so other code can read it.
    ''' </summary>
    Public enCours As Boolean = False

    Private InfoDonnees As New MenuManager.Donnees

    Private mComponentManager As New ComponentManager()

    Private FichierTemp As String = My.Application.Info.DirectoryPath + "\Illustration\"
    ''' <summary>
    ''' The counter is read from settings at startup, and CompteurEnCours starts from it; closing
    ''' deletes the files numbered from CompteurDebut to CompteurEnCours - 1.
    ''' </summary>
    Private CompteurDebut As Integer = My.Settings.Compteur
    Private CompteurEnCours As Integer = CompteurDebut
    Private Interne As Boolean = False

    Private WithEvents pdfExporter As New PdfExport()

    ''' <summary>
    ''' enCours stays True during InitializeComponent and the factor-table load; mUpdater gets the
    ''' ComponentManager created by the field initializer.
    ''' </summary>
    Public Sub New()
        enCours = True
        InitializeComponent()
        mUpdater = New Updater(mComponentManager)
        CalculManager.LoadTableFacteur()
        enCours = False
        pdfExporter.ImageQuality = ImageQuality.Highest
        pdfExporter.ImageResolution = 1600
        pdfExporter.NeverEmbedFonts = "False"
        pdfExporter.ConvertMetaToPng = False
    End Sub

    Private Sub smQuitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smQuitter.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs only if no earlier handler cancelled the close. For example, with a start counter of 5
    ''' and a current counter of 8, it saves 8 and deletes UV5, UV6 and UV7. If a file cannot be
    ''' deleted, that error is ignored and the loop moves on.
    ''' </summary>
    Private Sub frmMenu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.Cancel = False Then
            My.Settings.Compteur = CompteurEnCours
            For I As Integer = CompteurDebut To CompteurEnCours - 1
                Try
                    File.Delete(FichierTemp & "UV" & I & ".pdf")
                Catch ex As Exception

                End Try
            Next

        End If
    End Sub

    Private Sub frmMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Tous ce qui est lu entre On Error et On Error GoTo 0 sera ignoré
        On Error Resume Next
        ' The new size works out to size * SmallFont / dpi, so a screen whose DPI equals SmallFont
        ' keeps its sizes. Only the form's direct child controls are resized.
        Dim dpiEcran As Integer = DPI(LOGPIXELSX)
        For i As Integer = 0 To Me.Controls.Count - 1
            Me.Controls(i).Font = New System.Drawing.Font(Me.Controls(i).Font.FontFamily, Me.Controls(i).Font.Size - Me.Controls(i).Font.Size / dpiEcran * (dpiEcran - SmallFont))
        Next
        On Error GoTo 0

        ' The update check is silent, and the ConnectInternet setting records whether a network
        ' was found.
        If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() Then
            checkForUpdates(True)
            My.Settings.ConnectInternet = True
        Else
            MsgBox("Vous n'êtes pas connectés à Internet. Il est possible que les taux d’intérêt aient changé depuis la dernière mise à jour automatique.", vbInformation)
            My.Settings.ConnectInternet = False
        End If

        ' The order matters. MettreTaux overwrites some InfoDonnees fields after Initialise, and
        ' InitialiseValeur sets SelectedIndex, so the combos must be filled first.
        InfoDonnees.Initialise()
        MettreTaux()

        MenuManager.MettreFormat(InfoDonnees)
        RemplireCbo()
        InitialiseValeur()
    End Sub

    Private Sub MettreTaux()
        ' A fresh ComponentManager is built here, after the update check, instead of reusing the
        ' one handed to the Updater.
        mComponentManager = New ComponentManager()


        Dim compo As ComponentInfo
        compo = mComponentManager.components(1) 'En ordre alphabétique, donc externe suivit de interne
        With compo
            InfoTaux.DateDebut = .DateDebut
            InfoTaux.Taux1 = .Taux1
            InfoTaux.Taux2 = .Taux2
            InfoTaux.Taux3 = .Taux3
            InfoTaux.Taux4 = .Taux4
            InfoTaux.Taux5 = .Taux5

            'Toutes les bandes avec un boni (donc une différence entre avec ou sans)
            InfoTaux.TauxBande1 = .BoniBande1
            InfoTaux.TauxBande2 = .BoniBande2
            InfoTaux.TauxBande3 = .BoniBande3
            InfoTaux.TauxBande4 = .BoniBande4

            InfoTaux.BandeDebut = .BandeDebut
            InfoTaux.Bande1 = .Bande1
            InfoTaux.Bande2 = .Bande2
            InfoTaux.Bande3 = .Bande3
            InfoTaux.Bande4 = .Bande4
            InfoTaux.BandeFin = .BandeFin

            ' The penalty percentages and the rate for deposit slot 6 come only from this
            ' component.
            InfoDonnees.PourcPenalite = .Penalite
            InfoDonnees.PourcSansPenalite = .SansPenalite

            InfoDonnees.Depot_Int(6) = InfoTaux.Taux5
        End With
    End Sub

    ''' <summary>
    ''' If the server has any updates, the local components XML is rewritten and the cursor is
    ''' reset. When there are no updates, nothing happens, whether or not the check is silent. Only
    ''' UpdaterException is caught; other exceptions reach the caller.
    ''' </summary>
    Public Sub checkForUpdates(ByVal pSilent As Boolean)
        Try


            Dim updates As List(Of ComponentInfo)
            updates = mUpdater.checkForUpdates()


            If updates.Count = 0 AndAlso Not pSilent Then

            ElseIf updates.Count > 0 Then

                mUpdater.updateLocalComponentsXmlFromServer()
                Cursor = Cursors.Default

            End If

        Catch ex As UpdaterException

        End Try
    End Sub

#Region "Ouverture"
    Private Sub RemplireCbo()
        '==============================================================================
        '==    Description : Va chercher la liste dans la base de donnée, 
        '==    du type de données et est présenter par ordre alphanumérique
        '==    Créé le : 15 avril 2011
        '==    Modifier le : 13-03-07
        '==============================================================================
        enCours = True

        ' Each combo gets its ValueMember and DisplayMember before its DataSource, and every list
        ' comes from LoadCbo with 0.
        cboSexe.ValueMember = "CodeID"
        cboSexe.DisplayMember = "Nom"
        cboSexe.DataSource = MenuManager.LoadCbo(MenuManager.ControleID.Sexe, 0)

        cboProv.ValueMember = "CodeID"
        cboProv.DisplayMember = "Nom"
        cboProv.DataSource = MenuManager.LoadCbo(MenuManager.ControleID.Prov, 0)

        cboTypeProduit.ValueMember = "CodeID"
        cboTypeProduit.DisplayMember = "Nom"
        cboTypeProduit.DataSource = MenuManager.LoadCbo(MenuManager.ControleID.TypeProduit, 0)

        cboFrequence.ValueMember = "CodeID"
        cboFrequence.DisplayMember = "Nom"
        cboFrequence.DataSource = MenuManager.LoadCbo(MenuManager.ControleID.Frequence, 0)


        dtpDDN.BackColor = MenuManager.CouleurDispo
        dtpEmission.BackColor = MenuManager.CouleurDispo
        dtpDateVers.BackColor = MenuManager.CouleurDispo

        enCours = False
    End Sub

    Private Sub InitialiseValeur()
        enCours = True

        txtNom.Text = InfoDonnees.Nom
        ' The stored Sexe, Prov, TypeProduit and Frequence values are used as list positions, so
        ' they must be valid indices in the lists RemplireCbo loaded.
        cboSexe.SelectedIndex = InfoDonnees.Sexe
        dtpDDN.Value = InfoDonnees.DDN
        cboProv.SelectedIndex = InfoDonnees.Prov
        chkAgeConj.Checked = InfoDonnees.AgeConj
        RendreUtilisable(MenuManager.ControleID.AgeConj, InfoDonnees.AgeConj, 0, False)
        cboTypeProduit.SelectedIndex = InfoDonnees.TypeProduit

        ' enCours is set True again before these calls so that it is True when each one runs,
        ' whatever the previous call left.
        enCours = True
        RendreUtilisable(MenuManager.ControleID.TypeVers, InfoDonnees.TypeProduit = MenuManager.TypeProduitID.FRV, 0, False)

        enCours = True
        RendreUtilisable(MenuManager.ControleID.Rente, InfoDonnees.TypeVers = MenuManager.TypeVersID.Specifie, 0, False)
        enCours = True
        RendreUtilisable(MenuManager.ControleID.Index, InfoDonnees.TypeVers = MenuManager.TypeVersID.Specifie, 0, False)
        ' The index rate is enabled only for a specified payment type with indexing switched on.
        RendreUtilisable(MenuManager.ControleID.Taux_Index, InfoDonnees.TypeVers = MenuManager.TypeVersID.Specifie And InfoDonnees.Index, 0, False)

        dtpEmission.Value = InfoDonnees.Emission

        '---- dépot 
        enCours = True
        chk1an.Checked = InfoDonnees.Depot_Cond.Item(1)
        chk2ans.Checked = InfoDonnees.Depot_Cond.Item(2)
        chk3ans.Checked = InfoDonnees.Depot_Cond.Item(3)
        chk4ans.Checked = InfoDonnees.Depot_Cond.Item(4)
        chk5ans.Checked = InfoDonnees.Depot_Cond.Item(5)
        chk6Var.Checked = InfoDonnees.Depot_Cond.Item(6)

        ' Each deposit slot from 1 to 6 is enabled by its own condition, and the slot 6 condition
        ' is passed to every call.
        For I As Integer = 1 To 6
            RendreUtilisable(MenuManager.ControleID.Depot, InfoDonnees.Depot_Cond.Item(I), I, InfoDonnees.Depot_Cond.Item(6))
        Next

        CalculerDepotTot(False)
        txtDepotTot.Text = MenuManager.FaireFormatTextBox(InfoDonnees.DepotTot, True, 0, False)

        dtpDateVers.Value = InfoDonnees.DateVers
        cboFrequence.SelectedIndex = InfoDonnees.Frequence
        ' Every frequency other than monthly is labelled annual.
        If InfoDonnees.Frequence = MenuManager.FrequenceID.Mensuelle Then
            lblRenteBrute.Text = "Versement brut mensuel"
        Else
            lblRenteBrute.Text = "Versement brut annuel"
        End If

        chkIndex.Checked = InfoDonnees.Index
        ' This is re-applied after chkIndex is set so that the enabled state matches the checkbox.
        RendreUtilisable(MenuManager.ControleID.Taux_Index, InfoDonnees.TypeVers = MenuManager.TypeVersID.Specifie And InfoDonnees.Index, 0, False)

        enCours = False


        ' The annuity is computed only after enCours is back to False.
        CalculerRente(True)
    End Sub
#End Region

End Class
