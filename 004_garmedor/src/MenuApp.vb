' Main menu form that lists launchable components, switches between French and English, and checks
' for updates. The constructor reads a language switch from the command line and builds an Updater
' bound to the status bar. On Load, the saved Save.xml settings are read back, fonts are rescaled
' once for the screen DPI, images and labels are chosen by language, and the component list is
' drawn into pnlControle from the ComponentManager. Buttons created for each component carry its
' id in Tag, which the click handler uses to find and start its launcher. Language, test mode and
' the update switch live in My.Settings and are written to Save.xml whenever they change, so a
' later Load restores them.
Imports System.Xml
Imports System.Windows.Forms
Imports System.Diagnostics
Imports System.IO
Imports System.Data
Imports Microsoft.Win32
Imports System.Net.NetworkInformation

Public Class MenuApp

    Private mUpdater As Updater
    ''' <summary>
    ''' Component catalogue shared by the list builder, the version label and the launch handler;
    ''' updateAppList waits on its isReady flag before reading it.
    ''' </summary>
    Private mComponentManager As New ComponentManager
    Private mIsReady As Boolean = False

	''' <summary>
	''' GDI imports used only by DPI to query the display's pixel density.
	''' </summary>
	Public Declare Function GetDeviceCaps Lib "Gdi32.dll" (ByVal hDC As IntPtr, ByVal nIndex As Integer) As Integer
	Public Declare Function CreateDC Lib "Gdi32.dll" (ByVal lpszDriver As String, ByVal lpszDeviceName As String, ByVal lpszOutput As String, ByVal devMode As IntPtr) As IntPtr
	Public Declare Function DeleteDC Lib "Gdi32.dll" (ByVal hDC As IntPtr) As Boolean

	Private Const LOGPIXELSX As Integer = 88
	''' <summary>
	''' Baseline pixel density that the font scaling in menuapp_Load shrinks towards.
	''' </summary>
	Private Const SmallFont As Integer = 96
	''' <summary>
	''' Opens a device context on the whole display, asks it for the requested capability index, and
	''' releases the context before returning; with LOGPIXELSX the result is horizontal dots per
	''' inch.
	''' </summary>
	Public Function DPI(ByVal logPixelOrientation As Int32) As Int32
		Dim hDC As IntPtr

		hDC = CreateDC("DISPLAY", Nothing, Nothing, IntPtr.Zero)
		DPI = GetDeviceCaps(hDC, logPixelOrientation)
		DeleteDC(hDC)
	End Function

	''' <summary>
	''' One forms control kept for the life of the form, so repeated clicks on btnFormulaire reuse
	''' it; language changes replace it.
	''' </summary>
	Private Control_Formulaire As New CtrFormulaire
	''' <summary>
	''' True until the first Load has rescaled fonts, so reloads triggered by the language button do
	''' not shrink them again.
	''' </summary>
	Private ouverture As Boolean = True
	''' <summary>
	''' texte and titre are shared message text and caption, overwritten by each handler that shows
	''' a dialog.
	''' </summary>
	Private texte As String
	Private titre As String

    Public Sub New()

		' Runs before InitializeComponent, so the language chosen here is in My.Settings before
		' any control exists; menuapp_Load later overwrites it from Save.xml when that file
		' exists.
		ParseCommandLineArgs()

		Me.InitializeComponent()

		' Built after InitializeComponent because it is given StatusBar1, which that call creates.
		mUpdater = New Updater(mComponentManager, Me.StatusBar1)
	End Sub

    ''' <summary>
    ''' Scans every argument for a "/l=" prefix matched case-insensitively, and the last match wins.
    ''' Only the exact value "en" selects English (Langue 1); anything else, including "/L=EN" whose
    ''' value keeps its case, or no switch at all, gives French (0).
    ''' </summary>
    Private Sub ParseCommandLineArgs()
		Dim switch As String = "/l="
		Dim langue As String = ""
		For Each argument As String In My.Application.CommandLineArgs
			If argument.ToLower.StartsWith(switch) Then

				langue = argument.Remove(0, switch.Length)
			End If
		Next
		If langue = "en" Then
			My.Settings.Langue = 1
		Else
			My.Settings.Langue = 0
		End If

    End Sub

    Private Sub menuapp_Load(ByVal pSender As Object, ByVal pEvent As System.EventArgs) Handles Me.Load
        Dim lCompInfo As ComponentInfo
		Dim lComponents As Hashtable

		StatusBar1.Text = ""
		' Reads the persisted settings first so the saved language decides every image and text
		' chosen below.
		LoadSave()
		If ouverture Then
			' Errors during rescaling are ignored, so a control whose font cannot be replaced does
			' not stop the load.
			On Error Resume Next
			Dim DPICurrent As Integer = DPI(LOGPIXELSX)
			Dim j As Integer
			For j = 0 To Me.Controls.Count - 1
				' Size minus Size/DPI*(DPI-96) equals Size*96/DPI: at 120 DPI a 10-point font
				' becomes 10 - 10/120*24 = 8, and at 96 DPI it stays unchanged. Only direct
				' children of the form are changed.
				Me.Controls(j).Font = New Font(Me.Controls(j).Font.FontFamily, Me.Controls(j).Font.Size - (Me.Controls(j).Font.Size / DPICurrent * (DPICurrent - SmallFont)))
			Next
			ouverture = False
			On Error GoTo 0
		End If


		Me.Text = IIf(My.Settings.Langue = 1, "Exemplia", "Exemplia")
		lblCurrentDate.Text = "Date : " & Date.Now.ToString("d")

		' Each IIf picks the English resource when Langue is 1 and the French one otherwise; IIf
		' evaluates both sides.
		panelBanner.BackgroundImage = IIf(My.Settings.Langue = 1, My.Resources.Menu_entree_UL, My.Resources.Menu_entree_UV)
		btnLangue.BackgroundImage = IIf(My.Settings.Langue = 1, My.Resources.FRANCAIS, My.Resources.English)
		btnLogiciel.BackgroundImage = IIf(My.Settings.Langue = 1, My.Resources.ILLUSTRATION_SOFTWARE, My.Resources.logiciel_illustration)
		btnFormulaire.BackgroundImage = IIf(My.Settings.Langue = 1, My.Resources.Forms, My.Resources.Formulaires)
		btnUpdate.BackgroundImage = IIf(My.Settings.Langue = 1, My.Resources.Update, My.Resources.Mise_a_jour)
		btnQuitter.BackgroundImage = IIf(My.Settings.Langue = 1, My.Resources._Exit, My.Resources.Quitter)

		' Blocks here until the component manager reports ready.
		updateAppList()

		lComponents = mComponentManager.components()
		' Assumes the catalogue holds a "uvie-menu" entry; without it lCompInfo is Nothing and the
		' version label line throws.
		lCompInfo = CType(lComponents.Item("uvie-menu"), ComponentInfo)

		lblVersion.Text = "Version : " + lCompInfo.version + " (" & IIf(My.Settings.Langue = 1, lCompInfo.DateVersionEN, lCompInfo.DateVersion) & ")"

		' Shows the form during Load, so the menu is on screen before the settings are written and
		' any update download begins.
		Me.Show()

		' Writes the settings back, which creates Save.xml on first run from the command-line
		' language and the defaults.
		FichierSave()

		' The automatic check is silent, so a user with no updates sees no message; it is skipped
		' entirely when updates are disabled.
		If (NetworkInterface.GetIsNetworkAvailable()) Then
			If My.Settings.ActiveUpdate Then
				Me.checkForUpdates(True)
			End If
		Else
			StatusBar1.Text = IIf(My.Settings.Langue = 1, "You are not connected to the Internet. Updates may be available.", "Vous n'êtes pas connecté à internet. Des mises à jours sont peut être disponibles.")

		End If

	End Sub
	''' <summary>
	''' Checks a registry version value and the Illustration executable's file version against the
	''' local component XML, showing dialogs on mismatch. Every exception inside the XML part is
	''' swallowed, and the function returns VersionOK.
	''' </summary>
	Private Function VerifVersion() As Boolean
		' Vérifie que la version actuelle du programme utilisée est bien le programme dispo dans le fichier XML
		' Ainsi on force l'utilisation de la derniere version

		Dim Register As String
        Dim versionSQLCE As String
        Dim newRegister As RegistryKey
		Dim sExePath As String
		Dim VersionOK As Boolean
		Dim lNode As XmlNode
		Dim lNodeList As XmlNodeList
		Dim lDocument As XmlDocument
		Dim idNode As String
		Dim lVersionInfo As System.Diagnostics.FileVersionInfo
		Dim lSansChar As String
		Dim lResponse As DialogResult
		Dim mess, mess_EN As String
		Dim titre As String

		VersionOK = False
		'Verifie si le logiciel SQL CE est installé (version 3.5 SP2) sur le poste si ce n'est pas le cas installe le logiciel
		Register = "SOFTWARE\\Microsoft\\Microsoft SQL Server Compact Edition\\v3.5"
		' Opened read-only; when the key is missing versionSQLCE stays empty, and when the value
		' is missing it becomes "0", so both cases fail the comparison below and raise the prompt.
		newRegister = Registry.LocalMachine.OpenSubKey(Register, False)
		versionSQLCE = ""
		If Not newRegister Is Nothing Then 'Vérifie si le logiciel SQL CE 3.5 SP2 est installé 
			versionSQLCE = newRegister.GetValue("Version", "0")
			newRegister.Close()
		End If
		titre = IIf(My.Settings.Langue = 0, "Mise à jour", "Update")

		' Any string other than the exact expected version, including empty, sets VersionOK and
		' asks the user whether to reinstall.
		If versionSQLCE <> "3.5.8080.0" Then
            VersionOK = True
            mess = "Il semble qu'un programme se soit mal installé durant la mise à jour. Souhaitez-vous reprendre l'installation ?"
			mess_EN = "It seems that a program was not installed correctly during the update. Would you like to reinstalled this program ?"
			lResponse = MessageBox.Show(IIf(My.Settings.Langue = 0, mess, mess_EN), titre, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
			If lResponse = DialogResult.Yes Then

				Me.Cursor = Cursors.WaitCursor

				Me.Cursor = Cursors.Default
			End If

		End If
		'FIN Verifie si le logiciel SQL CE est installé (version 3.5 SP2) sur le poste

		'identifie le dossier de l'app
		sExePath = getDefaultDirectory("") + "\Illustration\Illustration.exe"
		'données du XML
		Try

			' The executable path is built from the parent of the startup folder, since
			' getDefaultDirectory("") adds no subfolder.
			If File.Exists(sExePath) Then
				lDocument = New XmlDocument
				lDocument.XmlResolver = Nothing

				' The XML is read from the startup folder, not its parent; the cleared resolver
				' means external references are not fetched.
				lDocument.Load(Application.StartupPath & "\" & My.Settings.xmlFilename)
				lNodeList = lDocument.SelectNodes("/components/application")
				lVersionInfo = FileVersionInfo.GetVersionInfo(sExePath)
				'données de l'exe à comparer avec le xml
				lSansChar = lVersionInfo.FileVersion.ToString
				lSansChar = lSansChar.Remove(lSansChar.Length - 2)

				For Each lNode In lNodeList
					idNode = lNode.Attributes.GetNamedItem("id").Value
					Select Case idNode
						Case "uvie-illustration"
							' The expected version is the tenth child node of the matching
							' application element, so the XML's element order matters.
							If lNode.ChildNodes(9).InnerText <> lSansChar Then
								'Comparaison de la version exe avec le xml
								'si différente renvoi un message d'erreur
								mess = "Il semble qu'un programme se soit mal installé durant la mise à jour. Veuillez re-télécharger le logiciel sur le site web pour apporter les corrections."
								mess_EN = "It seems that a program was not installed correctly during the update. Please redownload the sofware on our website to correct the problem."
								lResponse = MessageBox.Show(IIf(My.Settings.Langue = 0, mess, mess_EN), titre, MessageBoxButtons.OK, MessageBoxIcon.Information)
								If lResponse = DialogResult.OK Then
									' Opens the download page in the user's language after the
									' dialog is dismissed.
									Process.Start(IIf(My.Settings.Langue = 0, "http://www.exemplia.example/fr/accueil/telecharger_le_logiciel.html", "http://www.exemplia.example/en/home/download_software.html"))
								End If
							End If
							' Stops after the first "uvie-illustration" entry, whether or not it
							' matched.
							Exit For
					End Select
				Next
			End If
		Catch e As Exception
		End Try
		Return VersionOK
	End Function
	''' <summary>
	''' Rewrites Save.xml in the executable's folder as a DataSet named Langue with one table of one
	''' row, holding the language, test flag and update flag as Int32 columns; LoadSave reads the
	''' same table and column names, so the two must stay in step.
	''' </summary>
	Public Shared Sub FichierSave()


		Dim Save As New DataSet("Langue")
		Dim db As New DataTable("Langue")

		Save.Tables.Add(db)
		Dim C As DataColumn

		C = New DataColumn("Index")
		C.DataType = Type.GetType("System.Int32")
		db.Columns.Add(C)

		C = New DataColumn("Test")
		C.DataType = Type.GetType("System.Int32")
		db.Columns.Add(C)

		C = New DataColumn("Update")
		C.DataType = Type.GetType("System.Int32")
		db.Columns.Add(C)

		Dim ligne As DataRow
		ligne = db.NewRow()
		ligne("Index") = My.Settings.Langue
		ligne("Test") = My.Settings.test
		ligne("Update") = My.Settings.ActiveUpdate
		db.Rows.Add(ligne)

		' Opening the writer overwrites any earlier file.
		Dim writer As New StreamWriter(My.Application.Info.DirectoryPath & "\Save.xml")

		Save.WriteXml(writer)

		writer.Close()

	End Sub
	''' <summary>
	''' Does nothing when Save.xml is absent, keeping the current settings. Otherwise it copies row
	''' 0 of table Langue back into My.Settings; a file without that table or row throws, and the
	''' Finally still closes the reader before the exception reaches the caller.
	''' </summary>
	Public Shared Sub LoadSave()
		Dim Save As New DataSet
		Dim reader As StreamReader
		Dim db As DataTable
		Dim fichier As String


		fichier = My.Application.Info.DirectoryPath & "\Save.xml"
		If File.Exists(fichier) Then

			reader = New StreamReader(fichier)
			Try
				Dim settings As New XmlReaderSettings()
				' DTDs are refused and no resolver is set, so the reader fetches nothing outside
				' the file.
				settings.DtdProcessing = DtdProcessing.Prohibit
				settings.XmlResolver = Nothing
				Save.ReadXml(XmlReader.Create(reader, settings))

				db = Save.Tables("Langue")

				' Int32 column values reach the settings through implicit conversion, so Index
				' maps straight to Langue and the other two become Boolean.
				My.Settings.Langue = db.Rows(0).Item("Index")
				My.Settings.ActiveUpdate = db.Rows(0).Item("Update")
				My.Settings.test = db.Rows(0).Item("Test")
				db = Nothing
			Finally
				reader.Close()
			End Try


		End If


	End Sub

    ''' <summary>
    ''' Rebuilds pnlControle with one stacked block per component (bold title, description and start
    ''' button) in the current language. The menu's own component and the forms component are left
    ''' out.
    ''' </summary>
    Public Sub updateAppList()

        Dim lEnumerator As IEnumerator
        Dim ulFlowLayoutMain As FlowLayoutPanel
        Dim lno As Integer
        Dim ulComponentInfo As ComponentInfo
        Dim ulLoop As Integer
        Dim ulId As String
        Dim ulFlowLayoutApp As FlowLayoutPanel
        Dim ulAppButton As Button
        Dim ulAppLabel As Label
        Dim ulDescriptionLabel As Label


        ' Polls every 100 ms on the calling thread, which is the UI thread when called from Load
        ' or the software button, so the window does not repaint until the catalogue is ready.
        While Me.mComponentManager.isReady = False
            Call System.Threading.Thread.Sleep(100)
        End While

        Dim ulComponentList As Hashtable = Me.mComponentManager.components()

        lEnumerator = ulComponentList.Keys.GetEnumerator()

        lEnumerator.Reset()
        'Get the list of components from component manager that are available
        Me.pnlControle.Controls.Clear()

        ulFlowLayoutMain = New FlowLayoutPanel

        ' Orders entries by their Ordre value without sorting: pass lno walks every key and keeps
        ' only components whose Ordre equals lno. With Ordre values 2, 1, 3, the passes add them
        ' as 1, 2, 3. A component whose Ordre is outside 1 to Count never appears.
        For lno = 1 To ulComponentList.Count
            For ulLoop = 1 To ulComponentList.Count

                ' The inner loop advances exactly Count times, so each pass visits every key once
                ' before the Reset below.
                lEnumerator.MoveNext()
                'Une fois que les versions des composants sont connus, on ajoute les applications à l'écran
                'Attention à partir de maintenant seul les applications sont gérées, les composants ne sont plus traités
                ulId = lEnumerator.Current
                ulComponentInfo = CType(ulComponentList.Item(ulId), ComponentInfo)
                If ulComponentInfo.Ordre = lno Then
                    If ulId <> Me.mComponentManager.thisAppComponentId AndAlso ulId <> Me.mComponentManager.formsComponentId Then
                        ulFlowLayoutApp = New FlowLayoutPanel
                        ulAppLabel = New Label

                        ulDescriptionLabel = New Label
                        ulAppButton = New Button

                        ulAppLabel.AutoSize = True
                        ulAppLabel.Text = IIf(My.Settings.Langue = 0, ulComponentInfo.texte, ulComponentInfo.texteEN)
                        ulAppLabel.Margin = New System.Windows.Forms.Padding(0, 0, 0, 10)
                        ulAppLabel.Dock = DockStyle.Fill
                        ulAppLabel.Font = New System.Drawing.Font(ulAppLabel.Font, System.Drawing.FontStyle.Bold)
                        ulAppLabel.ForeColor = System.Drawing.Color.FromArgb(38, 59, 79)

                        ulDescriptionLabel.AutoSize = True
                        ulDescriptionLabel.Text = IIf(My.Settings.Langue = 0, ulComponentInfo.description, ulComponentInfo.descriptionEn)
                        ulDescriptionLabel.Margin = New System.Windows.Forms.Padding(10, 0, 0, 10)
                        ulDescriptionLabel.Dock = DockStyle.Fill
                        ulDescriptionLabel.ForeColor = System.Drawing.Color.FromArgb(38, 59, 79)

                        ulAppButton.Height = 25
                        ulAppButton.Width = 80
                        ulAppButton.Margin = New System.Windows.Forms.Padding(10, 0, 0, 10)
                        ' The component id in Tag is the key appButtons_click uses to find this
                        ' component again.
                        ulAppButton.Tag = ulComponentInfo.id
                        ulAppButton.BackColor = SystemColors.ButtonFace
                        ulAppButton.BackgroundImage = IIf(My.Settings.Langue = 0, My.Resources.DÉMARRER, My.Resources.Bouton_START)
                        ulAppButton.FlatStyle = FlatStyle.Flat
                        ulAppButton.FlatAppearance.BorderSize = 0

                        AddHandler ulAppButton.Click, AddressOf appButtons_click
                        AddHandler ulAppButton.MouseEnter, AddressOf Me.btn_MouseEnter
                        AddHandler ulAppButton.MouseLeave, AddressOf Me.btn_MouseLeave

                        ulFlowLayoutApp.AutoSize = True
                        ulFlowLayoutApp.FlowDirection = FlowDirection.TopDown
                        ulFlowLayoutApp.Dock = DockStyle.Fill
                        ulFlowLayoutApp.BackColor = Color.Transparent

                        ulFlowLayoutApp.Controls.Add(ulAppLabel)
                        ulFlowLayoutApp.Controls.Add(ulDescriptionLabel)
                        ulFlowLayoutApp.Controls.Add(ulAppButton)

                        ulFlowLayoutMain.Controls.Add(ulFlowLayoutApp)
                    End If
                End If
            Next

            ' Rewinds the enumerator so the next pass starts from the first key.
            lEnumerator.Reset()
        Next

        ulFlowLayoutMain.Dock = DockStyle.Fill
        ulFlowLayoutMain.BackColor = Color.Transparent

        Me.pnlControle.Controls.Add(ulFlowLayoutMain)

    End Sub

    ''' <summary>
    ''' Downloads the update list through mUpdater. An empty list produces a message only when
    ''' pSilent is False. A non-empty list goes to the Mise_A_Jour form, which is shown modelessly
    ''' while the menu is disabled. Only UpdaterException is caught and reported; other exceptions
    ''' reach the caller.
    ''' </summary>
    Public Sub checkForUpdates(ByVal pSilent As Boolean)
        Dim lUpdates As Hashtable
        Dim updaterException As UpdaterException

        titre = IIf(My.Settings.Langue = 0, "Mise à jour", "Update")
        Try
            lUpdates = Me.mUpdater.DownloadUpdates()
            If lUpdates.Count() = 0 AndAlso Not pSilent Then
                texte = IIf(My.Settings.Langue = 0, "Aucune mise à jour disponible", "No update available")

				MsgBox(texte, MsgBoxStyle.Information, titre)
			ElseIf lUpdates.Count > 0 Then
                Mise_A_Jour.UpdateList = lUpdates
                Mise_A_Jour.Show()
                Me.Enabled = False

            End If
		Catch updaterException
			'Am Erro!!
			Me.Cursor = Cursors.Default
			texte = IIf(My.Settings.Langue = 0, "Erreur", "Error")
			MsgBox(updaterException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal, texte)
		End Try
	End Sub
    ''' <summary>
    ''' A manual check passes pSilent False, so it also reports "no update"; it is refused when
    ''' updates are turned off and replaced by a status-bar message when no network is reported.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If My.Settings.ActiveUpdate = False Then

			texte = IIf(My.Settings.Langue = 0, "Les mises à jour sont désactivées sur ce poste ", "Updates are disabled on this machine")

            MsgBox(texte, MsgBoxStyle.Information, titre)
        Else
            If (NetworkInterface.GetIsNetworkAvailable()) Then
                Me.checkForUpdates(False)
            Else


                Me.StatusBar1.Text = IIf(My.Settings.Langue = 1, "You are not connected to the Internet. Updates may be available.", "Vous n'êtes pas connecté à internet. Des mises à jours sont peut être disponibles.")
            End If
        End If
    End Sub


	''' <summary>
	''' Looks up the clicked button's component by its Tag and runs its launcher. One component id
	''' gets an information notice first, and a component without a launcher gets an error box
	''' instead.
	''' </summary>
	Private Sub appButtons_click(ByVal pSender As Object, ByVal pEvent As System.EventArgs)

		Dim lButton As Button = CType(pSender, Button)
		Dim lCompInfo As ComponentInfo = CType(Me.mComponentManager.components.Item(lButton.Tag), ComponentInfo)
		Dim lNotice As String
		Dim lNoticeEn As String

		lNotice = "Notez que la seule option de coûts d’assurance maintenant disponible dans le produit Ulysse 2000 est l’option TRA. Même si le logiciel permet toujours d’illustrer les autres options (T-100 et TRA jusqu’à 65 ans), seules les propositions d’assurance présentées avec l’option TRA seront étudiées. Merci de votre collaboration."
		lNoticeEn = "Please note that the only option of costs of insurance available in the product Ulysses 2000 is the YRT option. Even if the software always allows to illustrate the other options (T-100 and YRT to 65), only the applications submitted with the YRT option will be studied. Thank you for your cooperation."
		Dim lLauncher = lCompInfo.launcher
		If Not lLauncher Is Nothing Then

			If lCompInfo.id = "uvie-ulysse" Then
				MsgBox(IIf(My.Settings.Langue = 0, lNotice, lNoticeEn), MsgBoxStyle.Information)

			End If

			lLauncher.launch()

		Else
			Me.texte = IIf(My.Settings.Langue = 0, "Impossible de démarrer l'application", "Unable to start the application")
			Me.titre = IIf(My.Settings.Langue = 0, "Démarrage", "Start")

			MessageBox.Show(Me.texte, Me.titre, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End If

	End Sub

	Private Sub btnQuitter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuitter.Click


        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub software_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLogiciel.Click

        ' Rebuilds the list, which also removes the forms control from pnlControle.
        updateAppList()

    End Sub

    Private Sub btnFormulaire_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFormulaire.Click

        ' Replaces the application list with the single kept forms control.
        pnlControle.Controls.Clear()


        Control_Formulaire.Dock = DockStyle.Fill
        pnlControle.Controls.Add(Control_Formulaire)


    End Sub
    Private Sub btnLangue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLangue.Click

		' Toggles between 0 (French) and 1 (English).
		My.Settings.Langue = IIf(My.Settings.Langue = 0, 1, 0)
		' Saved before reloading because menuapp_Load starts with LoadSave; without this the old
		' language would be read back from Save.xml.
		FichierSave()
        ' Re-runs the whole load: images, list, version label and, when enabled, a silent update
        ' check. Fonts are not rescaled again because ouverture is already False.
        menuapp_Load(Me, New System.EventArgs())
		' A new forms control is created, so the next Forms click shows one built after the
		' change.
		Control_Formulaire = New CtrFormulaire

	End Sub
    ''' <summary>
    ''' Same reload as the language button, without changing the language.
    ''' </summary>
    Private Sub Reload()
        menuapp_Load(Me, New System.EventArgs())
        Control_Formulaire = New CtrFormulaire
    End Sub

	Private Sub btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLangue.MouseEnter, btnFormulaire.MouseEnter, btnLogiciel.MouseEnter, btnQuitter.MouseEnter, btnUpdate.MouseEnter

		Me.Cursor = Cursors.Hand
	End Sub

	Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLangue.MouseLeave, btnFormulaire.MouseLeave, btnLogiciel.MouseLeave, btnQuitter.MouseLeave, btnUpdate.MouseLeave
		Me.Cursor = Cursors.Default
	End Sub

	Private Sub pnlControle_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlControle.Paint

	End Sub

	''' <summary>
	''' Returns the parent of the startup folder plus a fixed subfolder for five known component
	''' ids; any other id, including "", gets the parent alone. With the menu started from
	''' Root\Menu, "uvie-forms" yields Root\Formulaires.
	''' </summary>
	Overloads Shared Function getDefaultDirectory(ByVal compid As String)
		Dim di As New System.IO.DirectoryInfo(Application.StartupPath)
		getDefaultDirectory = di.Parent.FullName

		Select Case compid
			Case "uvie-menu"
				getDefaultDirectory += "\Menu"
			Case "uvie-forms"
				getDefaultDirectory += "\Formulaires"
			Case "uvie-ulysse"
				getDefaultDirectory += "\Ulysse"
			Case "uvie-illustration"
				getDefaultDirectory += "\Illustration"
			Case "uvie-BRIMETRO"
				getDefaultDirectory += "\Cotation"
		End Select

	End Function
	''' <summary>
	''' Two hidden shortcuts need Ctrl, Shift and Alt together: J toggles ActiveUpdate and R toggles
	''' the test flag, and each change is persisted at once through FichierSave.
	''' </summary>
	Private Sub MenuApp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

		If e.Control And e.Shift And e.KeyCode = Keys.J And e.Alt Then

			If My.Settings.ActiveUpdate = False Then
				My.Settings.ActiveUpdate = True
				MsgBox("Update débloqué")
			Else
				My.Settings.ActiveUpdate = False
				MsgBox("Update bloqué")
			End If
            FichierSave()

        End If

        If e.Control And e.Shift And e.KeyCode = Keys.R And e.Alt Then

            If My.Settings.test = False Then
                My.Settings.test = True
                MsgBox("Version test")
            Else
                My.Settings.test = False
                MsgBox("Version réel")
            End If
            FichierSave()
        End If

    End Sub

End Class
