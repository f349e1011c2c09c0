Imports System.Reflection
Imports garmedor

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The menu's jobs, run in the suite's layout against the stand-in update server, with the menu
''' as My.Application builds it (its default form instance).
''' </summary>
Public Class MenuTests
    Implements IDisposable

    ''' <summary>
    ''' Directory of the menu's assembly, where menu.exe runs and Save.xml is written.
    ''' </summary>
    Private Shared ReadOnly Dossier As String = Path.GetDirectoryName(GetType(MenuApp).Assembly.Location)
    Private Shared ReadOnly SaveFile As String = Path.Combine(Dossier, "Save.xml")
    Private ReadOnly Settings As Global.garmedor.My.MySettings = Global.garmedor.My.MySettings.Default

    Public Sub New()
        ' Deletes Save.xml so the saved language, update and test choices of an earlier test are
        ' not loaded.
        File.Delete(SaveFile)
        Settings.Reload()
        ' Turned off so showing the menu does not open the update window. The update test turns it
        ' on before calling Menu.
        Settings.ActiveUpdate = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Assigning Nothing disposes the default instances, so the next test builds new forms.
        Global.garmedor.My.MyProject.Forms.Mise_A_Jour = Nothing
        Global.garmedor.My.MyProject.Forms.MenuApp = Nothing
        File.Delete(SaveFile)
        Settings.Reload()
    End Sub

    Private Function Menu(Optional langue As Integer = 0) As MenuApp
        Dim form As MenuApp = Global.garmedor.My.MyProject.Forms.MenuApp
        ' The language is set before Show, so the form loads with it: 0 gives French texts and 1
        ' English.
        Settings.Langue = langue
        form.Show()
        Return form
    End Function

    Private Shared Function SavedRow() As DataRow
        Dim lu As New DataSet
        ' Save.xml holds a Langue table whose first row stores Index (language), Update and Test.
        lu.ReadXml(SaveFile)
        Return lu.Tables("Langue").Rows(0)
    End Function

    Private Shared Function Appel(cible As Object, methode As String, ParamArray args As Object()) As Object
        Return cible.GetType().GetMethod(methode, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cible, args)
    End Function

    ''' <summary>
    ''' Each application's panel is a child of the first control in pnlControle. Its Controls(0)
    ''' holds the title and Controls(2) the start button.
    ''' </summary>
    Private Shared Function Applications(form As MenuApp) As List(Of Control)
        Return form.pnlControle.Controls(0).Controls.Cast(Of Control).ToList()
    End Function

    <Fact>
    Public Sub Start_WithEnglishSwitch_SavesEnglish()
        ' Runs menu.exe as its own process under mono with the /l=en switch.
        Dim menuProcess = Process.Start(New ProcessStartInfo("mono", "menu.exe /l=en") With {.WorkingDirectory = Dossier, .UseShellExecute = False})
        Try
            Dim limite = Date.Now.AddSeconds(60)
            ' Polls every 200 ms, for up to 60 s, until the process has written Save.xml.
            While Not File.Exists(SaveFile) AndAlso Date.Now < limite
                Threading.Thread.Sleep(200)
            End While
            ' The extra wait lets the write finish before the file is read.
            Threading.Thread.Sleep(500)
            Assert.Equal(1, CInt(SavedRow()("Index")))
        Finally
            ' Killed in Finally so the process does not outlive a failed assertion.
            menuProcess.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Start_ShowsVersionAndDate_AndSaveXmlOverridesLanguage()
        Settings.Langue = 1
        ' Saves language 1 first. Menu(0) then sets 0, but loading reads Save.xml and restores 1.
        MenuApp.FichierSave()
        Dim form = Menu(0)
        Assert.Equal(1, Settings.Langue)
        Assert.Equal("Version : 3.0.0 (December 15, 2026)", form.lblVersion.Text)
        Assert.Equal("Date : " & Date.Now.ToString("d"), form.lblCurrentDate.Text)
    End Sub

    <Fact>
    Public Sub SoftwareList_ListsApplicationsInOrder_WithoutMenuAndForms()
        Dim form = Menu(1)
        Dim titres = Applications(form).Select(Function(a) a.Controls(0).Text).ToList()
        ' The menu and forms components are left out of the list. Clicking btnLogiciel rebuilds
        ' the same three entries.
        Assert.Equal({"Illustration software", "BRIMETRO/LIF quote", "Ulysses 2000"}, titres)
        form.btnLogiciel.PerformClick()
        Assert.Equal(3, Applications(form).Count)
    End Sub

    <Fact>
    Public Sub ReadComponentConfig_OrdersKnownIdsAndFollowsUnknownOnes()
        Dim fichier = Path.GetTempFileName()
        Dim noeud = "<application id=""{0}""><Name/><NameEN/><Texte/><TexteEN/><version/><lastversion/><DateVersion/><DateVersionEN/><description/><descriptionEN/><Taille>0</Taille></application>"
        ' Ids are written out of order, including one unknown id, to check the Ordre each
        ' receives.
        File.WriteAllText(fichier, "<components>" & String.Format(noeud, "uvie-BRIMETRO") & String.Format(noeud, "autre") & String.Format(noeud, "uvie-menu") & "</components>")
        Dim lus = New ComponentManager().readComponentConfig(fichier)
        Assert.Equal(3, CType(lus("uvie-BRIMETRO"), ComponentInfo).Ordre)
        Assert.Equal(4, CType(lus("autre"), ComponentInfo).Ordre)
        ' uvie-menu is given 1 and uvie-BRIMETRO 3, whatever their place in the file. The unknown
        ' id is given 4.
        Assert.Equal(1, CType(lus("uvie-menu"), ComponentInfo).Ordre)
        File.Delete(fichier)
    End Sub

    <Fact>
    Public Sub StartApplication_MissingProgram_UlysseNotice_AndNoLaunchNode()
        Dim form = Menu(0)
        Using boites As New Dialogs
            ' The first application's program is missing. The third shows a notice and then
            ' reports UVUL.exe missing.
            CType(Applications(form)(0).Controls(2), Button).PerformClick()
            CType(Applications(form)(2).Controls(2), Button).PerformClick()
            ' A tag with no launch node cannot be started, which gives the generic message.
            Appel(form, "appButtons_click", New Button With {.Tag = "uvie-forms"}, EventArgs.Empty)
            ' Separators are normalised because Path.Combine under Mono uses "/" while the message
            ' may use "\".
            Assert.EndsWith(Path.Combine("Illustration", "Illustration.exe").Replace("/", "\") & " est inexistant", boites.Texts(0).Replace("/", "\"))
            Assert.StartsWith("Notez que la seule option", boites.Texts(1))
            Assert.EndsWith("UVUL.exe est inexistant", boites.Texts(2))
            Assert.Equal("Impossible de démarrer l'application", boites.Texts(3))
        End Using
    End Sub

    <Fact>
    Public Sub StartApplication_StartsTheQuoteCalculator()
        Dim form = Menu(0)
        ' The second entry starts the quote calculator without returning a Process to the test.
        CType(Applications(form)(1).Controls(2), Button).PerformClick()
        Dim limite = Date.Now.AddSeconds(30)
        Dim calculateur As String = Nothing
        While calculateur Is Nothing AndAlso Date.Now < limite
            Threading.Thread.Sleep(200)
            ' The process is found instead by reading each numeric /proc entry's cmdline, polled
            ' for up to 30 s.
            calculateur = Directory.GetDirectories("/proc").Select(Function(d) Path.GetFileName(d)).FirstOrDefault(
                Function(pid) pid.All(AddressOf Char.IsDigit) AndAlso File.Exists("/proc/" & pid & "/cmdline") AndAlso File.ReadAllText("/proc/" & pid & "/cmdline").Contains("CotationBRIMETRO.exe"))
        End While
        Assert.NotNull(calculateur)
        Dim processus = Process.GetProcessById(CInt(calculateur))
        ' After 3 s the process must still be running, so it did not fail at startup.
        Threading.Thread.Sleep(3000)
        Assert.False(processus.HasExited)
        processus.Kill()
    End Sub

    <Fact>
    Public Sub Forms_OneTabPerTable_MissingPdfIsReported()
        Dim form = Menu(1)
        ' The forms view shows one tab per table, each holding a ListView of its forms.
        form.btnFormulaire.PerformClick()
        Dim formulaires = CType(form.pnlControle.Controls(0), CtrFormulaire)
        Dim onglets = formulaires.TabControl1.TabPages
        Assert.Equal({"Application", "Withdrawals"}, onglets.Cast(Of TabPage).Select(Function(t) t.Text))
        Dim liste = CType(onglets(0).Controls(0), ListView)
        Assert.Equal({"BRIMETRO/LIF application", "Transfer of funds"}, liste.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Using boites As New Dialogs
            liste.Items(0).Selected = True
            ' Enter, sent as a KeyPress with character 13, opens the selected form. Its PDF is
            ' absent, so a single message names EQC1001.pdf.
            Appel(formulaires, "ListView_KeyPress", liste, New KeyPressEventArgs(ChrW(13)))
            Assert.EndsWith("EQC1001.pdf", boites.Texts.Single())
        End Using
    End Sub

    <Fact>
    Public Sub LanguageButton_TogglesSavesAndReloads()
        Dim form = Menu(0)
        ' The button switches 0 to 1, saves Index 1 in Save.xml and reloads the labels and
        ' application titles in English.
        form.btnLangue.PerformClick()
        Assert.Equal(1, Settings.Langue)
        Assert.Equal(1, CInt(SavedRow()("Index")))
        Assert.Equal("Version : 3.0.0 (December 15, 2026)", form.lblVersion.Text)
        Assert.Equal("Illustration software", Applications(form)(0).Controls(0).Text)
    End Sub

    <Fact>
    Public Sub CheckForUpdates_ShowsMiseAJourFromServer_AndItsLinkClosesTheMenu()
        ' With updates on, showing the menu checks the server, opens Mise_A_Jour and disables the
        ' menu.
        Settings.ActiveUpdate = True
        Dim form = Menu(0)
        Dim fenetre = Global.garmedor.My.MyProject.Forms.Mise_A_Jour
        Assert.True(fenetre.Visible)
        Assert.False(form.Enabled)
        Assert.Equal("Une nouvelle version du logiciel est disponible : la version 3.1.0.", fenetre.LinkLbl1.Text)
        Assert.Equal("http://www.exemplia.example/", fenetre.LinkLbl2.Links(0).LinkData)
        Assert.Equal({"Nouveaux taux BRIMETRO", "Nouveaux formulaires"}, fenetre.LBox1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Equal("Télécharger", fenetre.cmd1.Text)
        ' The download button's bottom edge must lie within the client area, so the whole button
        ' is visible.
        Assert.InRange(fenetre.cmd1.Bottom, 0, fenetre.ClientSize.Height)
        ' A link whose data was "vide" opens nothing; under Mono an http address cannot be opened here.
        Appel(fenetre, "LinkLbl_LinkClicked", fenetre.LinkLbl1, New LinkLabelLinkClickedEventArgs(New LinkLabel.Link(0, 0, "")))
        Assert.True(fenetre.IsDisposed)
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub CheckForUpdates_Messages_WhenDisabledEqualOrUnreachable()
        Dim form = Menu(0)
        Using boites As New Dialogs
            ' Three clicks in turn: updates off gives the first message; updates on in test mode
            ' finds no newer version; an unreachable test server gives the last.
            form.btnUpdate.PerformClick()
            Settings.ActiveUpdate = True
            Settings.test = True
            form.btnUpdate.PerformClick()
            Settings("updateServerTest") = "http://127.0.0.1:9/absent"
            form.btnUpdate.PerformClick()
            Assert.Equal({"Les mises à jour sont désactivées sur ce poste ", "Aucune mise à jour disponible", "Serveur de mise à jour non disponible ou accès refusé"}, boites.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub HiddenKeys_ToggleUpdatesAndTestMode_AndSaveThem()
        Dim form = Menu(0)
        Using boites As New Dialogs
            ' Control+Shift+Alt with J unlocks updates and with R turns on test mode. Each shows a
            ' message and is written to Save.xml.
            Appel(form, "MenuApp_KeyDown", form, New KeyEventArgs(Keys.Control Or Keys.Shift Or Keys.Alt Or Keys.J))
            Appel(form, "MenuApp_KeyDown", form, New KeyEventArgs(Keys.Control Or Keys.Shift Or Keys.Alt Or Keys.R))
            Assert.Equal({"Update débloqué", "Version test"}, boites.Texts)
        End Using
        Assert.Equal(1, CInt(SavedRow()("Update")))
        Assert.Equal(1, CInt(SavedRow()("Test")))
        Settings.Langue = 0 : Settings.ActiveUpdate = False : Settings.test = False
        ' After both settings are cleared in memory, LoadSave restores them from Save.xml.
        MenuApp.LoadSave()
        Assert.True(Settings.ActiveUpdate AndAlso Settings.test)
    End Sub

    <Fact>
    Public Sub Quitter_ClosesTheMenu()
        Dim form = Menu(0)
        form.btnQuitter.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub LaunchNode_NeedsAProgram_AndSetupNode_NeedsUrlTypeAndSfxPath()
        Dim manager As New ComponentManager
        Dim noeud = "<components><application id=""a""><Name/><NameEN/><Texte/><TexteEN/><version/><lastversion/><DateVersion/><DateVersionEN/><description/><descriptionEN/><Taille>0</Taille>{0}</application></components>"
        Dim fichier = Path.GetTempFileName()
        Dim lire = Function(extra As String)
                       File.WriteAllText(fichier, String.Format(noeud, extra))
                       Return CType(manager.readComponentConfig(fichier)("a"), ComponentInfo)
                   End Function
        ' fullPath is kept as it is. A relative workingDir is appended with "\" to the default
        ' directory.
        Dim lanceur = CType(lire("<launch><fullPath>/opt/x.exe</fullPath><workingDir>W</workingDir></launch>").launcher, ApplicationLauncher)
        Assert.Equal("/opt/x.exe", lanceur.executable)
        Assert.Equal(CStr(MenuApp.getDefaultDirectory("")) & "\W", lanceur.workingDir)
        ' The setup url is rewritten to the configured server, keeping only its file name. The
        ' type is matched without regard to case, so MSI becomes SetupType.msi.
        Dim profil = lire("<setup><url>ftp://ailleurs/dir/setup.msi</url><type>MSI</type></setup>").setupProfile
        Assert.Equal("http://localhost:8765/setup.msi", profil.url)
        Assert.Equal(SetupType.msi, profil.type)
        ' A launch node without fullPath throws, and so does a setup node without url.
        Assert.Throws(Of ComponentManagerException)(Function() lire("<launch><workingDir>W</workingDir></launch>"))
        Assert.Throws(Of ComponentManagerException)(Function() lire("<setup><type>msi</type></setup>"))
        ' An sfxZip setup given only a url and a type also throws ComponentManagerException.
        Assert.Throws(Of ComponentManagerException)(Function() lire("<setup><url>s.exe</url><type>sfxZip</type></setup>"))
        File.Delete(fichier)
    End Sub
End Class
