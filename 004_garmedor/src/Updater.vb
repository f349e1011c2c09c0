Imports System.Net
Imports System.IO
Imports System.Xml
Imports System.Security.Cryptography

''' <summary>
''' Checks a remote component list against the local one, downloads the setup files for the
''' components chosen, runs them, and then replaces the local components XML with the server copy.
''' The server list is fetched and its raw text is stored by fetchComponentsFromServer.
''' installUpdates later writes that stored text out. Because of this, one of the check methods must
''' run on the same instance before installUpdates.
''' </summary>
Public Class Updater
    Private mUpdateSite As String
    Private mComponentManager As ComponentManager
    ''' <summary>
    ''' Raw text of the last downloaded server XML. fetchComponentsFromServer sets it, and
    ''' updateLocalComponentsXmlFromServer writes it to disk. It stays Nothing until a fetch
    ''' succeeds.
    ''' </summary>
    Private mRemoteComponentXml As String
    Private mStatusbar As StatusBar
    ''' <summary>
    ''' Shared scratch fields that hold the message and caption text. My.Settings.Langue = 0 selects
    ''' the French text, and any other value selects English.
    ''' </summary>
    Private Texte As String
    Private Titre As String

    Public Sub New(ByRef pCompManager As ComponentManager, ByVal pStatusBar As StatusBar)
        Me.mComponentManager = pCompManager
        Me.mStatusbar = pStatusBar
    End Sub

    ''' <summary>
    ''' Returns either an empty list or a list with a single entry: the server's "version"
    ''' UpdateInfo, added when its Texte differs from the local one. Every other key in the server
    ''' table is skipped.
    ''' </summary>
    Public Function checkForUpdates() As List(Of UpdateInfo)
        Dim myUpdtList As New List(Of UpdateInfo)
        Dim serverCompoList As Hashtable
        Dim localCompoList As Hashtable

        serverCompoList = fetchComponentsFromServer()

        localCompoList = mComponentManager.update

        Dim enumCompoS As System.Collections.IEnumerator
        enumCompoS = serverCompoList.Keys.GetEnumerator
        enumCompoS.Reset()
        ' The keys are walked by count with a manual enumerator, so each key is visited once. Only
        ' the "version" key is compared.
        For i = 1 To serverCompoList.Count
            enumCompoS.MoveNext()
            Dim skey As String
            skey = enumCompoS.Current
            If skey = "version" Then
                Dim supdInfo As UpdateInfo = CType(serverCompoList(skey), UpdateInfo)
                Dim lupdInfo As UpdateInfo = CType(localCompoList(skey), UpdateInfo)
                If supdInfo.Texte <> lupdInfo.Texte Then
                    myUpdtList.Add(supdInfo)
                    Exit For
                End If
            End If
        Next
        Return myUpdtList
    End Function
    ''' <summary>
    ''' Uses the same comparison as checkForUpdates, but returns the entire server table when the
    ''' version texts differ and an empty Hashtable otherwise. Callers therefore treat an empty
    ''' result as "nothing to update".
    ''' </summary>
    Public Function DownloadUpdates() As Hashtable
        Dim myUpdtList As New Hashtable
        Dim serverCompoList As Hashtable
        Dim localCompoList As Hashtable

        serverCompoList = fetchComponentsFromServer()

        localCompoList = mComponentManager.update

        Dim enumCompoS As System.Collections.IEnumerator
        enumCompoS = serverCompoList.Keys.GetEnumerator
        enumCompoS.Reset()

        For i = 1 To serverCompoList.Count
            enumCompoS.MoveNext()
            Dim skey As String
            skey = enumCompoS.Current
            If skey = "version" Then
                Dim supdInfo As UpdateInfo = CType(serverCompoList(skey), UpdateInfo)
                Dim lupdInfo As UpdateInfo = CType(localCompoList(skey), UpdateInfo)
                If supdInfo.Texte <> lupdInfo.Texte Then
                    Return serverCompoList
                End If
            End If
        Next
        Return myUpdtList
    End Function

    ''' <summary>
    ''' Installs the listed components one by one and waits for each installer to exit. If this
    ''' application is in the list, its update is deferred to the end, where it is started without
    ''' waiting and the program exits. Both paths rely on mRemoteComponentXml from an earlier fetch.
    ''' </summary>
    Public Sub installUpdates(ByVal pComponents As List(Of ComponentInfo), pProgressBar As ProgressBar)
        Dim localCompoList As Hashtable
        localCompoList = mComponentManager.components

        Dim selfUpdate As ComponentInfo = Nothing

        Dim localCompo As ComponentInfo
        For Each compo As ComponentInfo In pComponents
            ' This can be Nothing for a component that is not yet installed locally. downloadApp
            ' then treats the old version as "0".
            localCompo = localCompoList.Item(compo.id)
            If compo.id.Equals(mComponentManager.thisAppComponentId) Then
                ' the component is this application.  It cannot be updated in this current loop (as some running classes will interfer).  
                ' Just register its info in selfUpdate for future use
                selfUpdate = compo
            Else
                Dim setupFileName As String
                setupFileName = downloadApp(compo, localCompo)
                Dim proc As Process = installApp(compo, setupFileName)
                With MenuApp
                    .ProgressBar1.Value = 0
                    .ProgressBar1.Maximum = 1000
                    ' This is not real progress. The bar steps by 1 about every millisecond and
                    ' wraps at 1000, so it only shows activity until the installer process exits.
                    Do
                        Threading.Thread.Sleep(1)
                        .ProgressBar1.Value += 1
                        If .ProgressBar1.Value = 1000 Then
                            .ProgressBar1.Value = 0
                        End If
                    Loop While Not proc.HasExited
                    .ProgressBar1.Value = 0
                    proc.Close()
                End With
                Texte = IIf(My.Settings.Langue = 0, "Mise à jour de " & compo.name & " terminée.", "Update of " & compo.nameEn & " completed")
                mStatusbar.Text = Texte
                ' Pauses so the completion message stays readable before the next component's
                ' status text replaces it.
                System.Threading.Thread.Sleep(2000)
            End If
        Next

        ' call latest.  Spawn latest id and quickly exit
        If Not selfUpdate Is Nothing Then
            Dim setupFileName As String
            ' The local entry passed here is looked up under the fixed id "melveto-menu", not
            ' under selfUpdate.id.
            setupFileName = downloadApp(selfUpdate, CType(localCompoList.Item("melveto-menu"), ComponentInfo))
            Texte = IIf(My.Settings.Langue = 0, _
            "La présente application va être fermée afin de procéder à sa mise à jour. " & ControlChars.NewLine & "Quand la mise à jour sera terminée, vous pourrez redémarrer l'application.", _
            "This application will be closed to proceed with its update. " & ControlChars.NewLine & "When the update is complete, you may restart the application.")
            Titre = IIf(My.Settings.Langue = 0, "Mise à jour de cette application", "Application update")
            ' The user is told about the shutdown before the installer starts, because the
            ' application exits right after launching it.
            MessageBox.Show(Texte, Titre, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The returned process is ignored. The application does not wait for its own
            ' installer, since the installer has to replace files this running program holds.
            installApp(selfUpdate, setupFileName, True)
            ' The local XML is written before Application.Exit, so the next start already sees the
            ' server's component list.
            updateLocalComponentsXmlFromServer()

            Application.Exit()
        Else
            ' refresh configurations on all classes before leaving
            mComponentManager.refreshConfig()

            ' update the local components.xml file
            updateLocalComponentsXmlFromServer()
        End If

    End Sub

    ''' <summary>
    ''' Builds the installer command line from the component's setup type and starts it, returning
    ''' the running process. Any unknown type, or a failure to start, becomes an UpdaterException.
    ''' </summary>
    Private Overloads Function installApp(ByVal pCompInfo As ComponentInfo, _
                                          ByVal pSetupFilename As String, _
                                          Optional pMenu As Boolean = False) _
                                          As Process

        Dim compString As String = pCompInfo.name + " version " + pCompInfo.version
        Dim startInfo As ProcessStartInfo
        Dim stype As SetupType = pCompInfo.setupProfile.type
        ' The install directory comes from MenuApp for this component id. It is passed to the MSI
        ' types as TARGETDIR, wrapped in quotes so paths with spaces stay one argument.
        Dim idir = MenuApp.getDefaultDirectory(pCompInfo.id)
        If stype = setupType.msi Then
            If pMenu Then
                ' cas spécial de melveto-perm
                startInfo = New ProcessStartInfo(pSetupFilename)
                startInfo.WindowStyle = ProcessWindowStyle.Hidden
                ' For the self-update, /qb! replaces /q. In Windows Installer this shows a basic
                ' progress UI with no cancel button, instead of no UI at all.
                startInfo.Arguments = "/qb! "
                startInfo.Arguments += "TARGETDIR=" + """" + idir + """"
            Else
                startInfo = New ProcessStartInfo(pSetupFilename)
                startInfo.WindowStyle = ProcessWindowStyle.Hidden
                startInfo.Arguments = "/q "
                startInfo.Arguments += "TARGETDIR=" + """" + idir + """"
            End If
        ElseIf stype = setupType.sfxZip Then
            startInfo = New ProcessStartInfo(pSetupFilename)
            startInfo.WindowStyle = ProcessWindowStyle.Normal
            ' Self-extracting zips get /Auto followed by the extract path from the setup profile.
            ' The path is appended without quotes.
            startInfo.Arguments = "/Auto " & pCompInfo.setupProfile.extractPath
        ElseIf stype = setupType.wise Then
            startInfo = New ProcessStartInfo(pSetupFilename)
            startInfo.WindowStyle = ProcessWindowStyle.Normal
            startInfo.Arguments = "/S"
        Else
            Texte = IIf(My.Settings.Langue = 0, _
            "Le type du fichier d'installation n'est pas supporté. Veuillez contacter le siège social.", _
            "The type of installation file is not supported. Please contact the head office")
            Throw New UpdaterException(Texte)
        End If

        Texte = IIf(My.Settings.Langue = 0, "Installation de " + compString, _
        "Installation of " + compString)
        mStatusbar.Text = Texte
        Dim proc As Process
        Try
            proc = Process.Start(startInfo)
        Catch ex As Exception
            ' An installer that cannot start is an error, not a process to wait for.
            Throw New UpdaterException(ex.Message)
        End Try
        Return proc
    End Function

    ''' <summary>
    ''' Downloads a component's setup file into the temp folder, keeping the file name from the URL.
    ''' For example, a URL ending in /pkg/setup.msi becomes the temp path followed by setup.msi. The
    ''' path actually written is returned.
    ''' </summary>
    Private Overloads Function downloadApp(ByVal pCompInfo As ComponentInfo, _
                                           ByVal localComp As ComponentInfo) As String

        Dim URL As String = pCompInfo.setupProfile.url
        Dim oldversion As String
        ' A missing local component is given oldversion "0". In this method the value is set but
        ' never passed on.
        If localComp Is Nothing Then
            oldversion = "0"
        Else
            oldversion = localComp.version
        End If
        ' Taille is the expected size, and it becomes the progress bar maximum in DownloadChunks.
        Dim taille As String = pCompInfo.Taille
        Dim outputFilename As String = System.IO.Path.GetTempPath & URL.Substring(URL.LastIndexOf("/") + 1)
        Dim compString As String = pCompInfo.name + " version " + pCompInfo.version

        Texte = IIf(My.Settings.Langue = 0, "Téléchargement de " + compString, _
        "Download of " + compString)
        mStatusbar.Text = Texte
        outputFilename = downloadFile(URL, outputFilename, taille)
        Return outputFilename
    End Function

    ''' <summary>
    ''' Overwrites the local components XML with the server text kept by fetchComponentsFromServer.
    ''' Any I/O failure is rethrown as an UpdaterException with a localized explanation.
    ''' </summary>
    Private Sub updateLocalComponentsXmlFromServer()
        Dim fileWriter As StreamWriter

        Try
            fileWriter = New StreamWriter(mComponentManager.localXmlComponentConfFullFilename)
            fileWriter.Write(mRemoteComponentXml)
            fileWriter.Close()
        Catch fileEx As Exception
            Texte = IIf(My.Settings.Langue = 0, "Impossible de mettre à jour le fichier components.xml.  " + _
            "(Raison: " + fileEx.Message + ")", _
            "Unable to update the file components.xml.  " & _
            "(Explanation: " & fileEx.Message & ")")
            Throw New UpdaterException(Texte)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the test or production server from My.Settings.test, confirms the list file answers,
    ''' downloads it to a new temp file, and parses it into a Hashtable through ComponentManager.
    ''' The raw text is kept for later writing.
    ''' </summary>
    Private Function fetchComponentsFromServer() As Hashtable

        Try
            Dim outputFilename As String
            Dim updateProfiles As Hashtable
            Dim fileReader As StreamReader

            Try
                Texte = IIf(My.Settings.Langue = 0, "Téléchargement de la liste des composantes", _
                "Download the list of components")
                mStatusbar.Text = Texte
                If My.Settings.test = True Then
                    If Not CheckIfHttpFileExists(My.Settings.updateServerTest & "/" & mComponentManager.xmlUpdateFilename) Then
                        Texte = IIf(My.Settings.Langue = 0, "Serveur de mise à jour non disponible ou accès refusé", _
                        "Update server not disponible or access denided")
                        ' The UpdaterException raised here is not caught by the inner Catch, which
                        ' only handles ComponentManagerException, so it goes straight to the
                        ' caller.
                        Throw New UpdaterException(Texte)
                    End If
                    ' Passing Nothing as the file name makes downloadFile create a unique temp
                    ' file.
                    outputFilename = downloadFile(My.Settings.updateServerTest & "/" & mComponentManager.xmlUpdateFilename, Nothing, mComponentManager.xmlTaille)
                Else
                    If Not CheckIfHttpFileExists(My.Settings.updateServer & "/" & mComponentManager.xmlUpdateFilename) Then
                        Texte = IIf(My.Settings.Langue = 0, "Serveur de mise à jour non disponible ou accès refusé", _
                        "Update server not disponible or access denided")
                        Throw New UpdaterException(Texte)
                    End If
                    outputFilename = downloadFile(My.Settings.updateServer & "/" & mComponentManager.xmlUpdateFilename, Nothing, mComponentManager.xmlTaille)
                End If

                updateProfiles = mComponentManager.readUpdateConfig(outputFilename)
                ' The same downloaded file is read a second time for its raw text, so the exact
                ' server content can be written locally later.
                fileReader = New StreamReader(outputFilename)
                mRemoteComponentXml = fileReader.ReadToEnd()
                fileReader.Close()

                Return updateProfiles
            Catch cmEx As ComponentManagerException
                Texte = IIf(My.Settings.Langue = 0, "Impossible d'accéder à la liste des composantes.  " & _
                "(Raison: " & cmEx.Message & ")", _
                "Unable to access the list of components.  " & _
                "(Explanation: " & cmEx.Message & ")")
                Throw New UpdaterException(Texte)
            End Try

        Finally
            ' Runs on success and on failure alike, so the status bar is cleared whenever this
            ' method returns.
            mStatusbar.ResetText()
        End Try

    End Function

    ''' <summary>
    ''' Returns True if any response arrives without an exception. Any error, such as an HTTP error
    ''' status, a DNS failure or a refused connection, gives False. The response body is never read.
    ''' </summary>
    Public Overloads Function CheckIfHttpFileExists(ByVal fileUri As String) As Boolean
        Dim wRequest As System.Net.WebRequest
        Dim wResponse As System.Net.WebResponse
        Try
            'Create a new WebRequest Object to the mentioned URL
            wRequest = System.Net.WebRequest.Create(fileUri)
            wResponse = wRequest.GetResponse
            wResponse.Close()
        Catch ex As Exception
            Return False
        End Try
        Return (True)
    End Function

    ''' <summary>
    ''' Downloads pUrl into pFilename, or into a new temp file when pFilename is Nothing. It then
    ''' resets the shared progress bar to 0 and returns the path used.
    ''' </summary>
    Private Function downloadFile(ByVal pUrl As String, _
                                  ByVal pFilename As String, _
                                  ByVal Taille As Long) As String
        Try
            If pFilename Is Nothing Then
                pFilename = System.IO.Path.GetTempFileName()
            End If
            DownloadChunks(pUrl, MenuApp.ProgressBar1, pFilename, Taille)
            MenuApp.ProgressBar1.Value = 0
            Return pFilename

        Catch exWeb As WebException
            Texte = IIf(My.Settings.Langue = 0, exWeb.Message & " " + "(Raison: " + exWeb.Status.ToString + ")", _
            exWeb.Message & " " + "(Explanation: " + exWeb.Status.ToString + ")")
            Throw New UpdaterException(Texte)
        End Try
    End Function
    ''' <summary>
    ''' Streams the response into Filename in 1000-byte reads and advances the progress bar by the
    ''' bytes read, capped at Taille.
    ''' </summary>
    Private Sub DownloadChunks(ByVal sURL As String, _
                              ByVal pProgress As ProgressBar, _
                              ByVal Filename As String, _
                              ByVal Taille As Long)
        Dim bBuff(999) As Byte
        ' FileMode.Create makes a new file or truncates an existing one, so an earlier download
        ' with the same name is replaced.
        Dim str_W As New FileStream(Filename, FileMode.Create)
        Dim sresponse As WebResponse = Nothing
        Try
            Dim iBytesRead As Integer
            Dim srequest As WebRequest = WebRequest.Create(sURL)
            sresponse = srequest.GetResponse
            Dim str_R As Stream =
            sresponse.GetResponseStream()
            pProgress.Maximum = Taille
            Do
                iBytesRead = str_R.Read(bBuff, 0, 1000)
                str_W.Write(bBuff, 0, iBytesRead)
                ' Caps the bar at its maximum. For example, with Maximum 2500 and Value 2000, a
                ' 1000-byte read would give 3000, so Value is set to 2500 instead.
                If (pProgress.Value + iBytesRead) <= pProgress.Maximum Then
                    pProgress.Value += iBytesRead
                Else
                    pProgress.Value = pProgress.Maximum
                End If
            Loop While Not iBytesRead = 0
            ' Fills the bar when the stream ends, which covers cases where Taille was larger than
            ' the bytes actually received.
            pProgress.Value = pProgress.Maximum
            str_R.Close()
        Catch
            ' A failed download goes to the caller as an error, not as a whole file.
            Throw New UpdaterException(Err.Description)
        Finally
            ' The file and the response are closed even when the download fails. Whatever bytes
            ' were already written stay in the file.
            str_W.Close()
            If sresponse IsNot Nothing Then sresponse.Close()
        End Try
    End Sub

#Region "installation de SQL CE"
    ''' <summary>
    ''' Downloads the SQL Server Compact installer, runs it quietly, waits with the same spinning
    ''' progress bar used in installUpdates, then deletes the setup file.
    ''' </summary>
    Public Sub install_SQL_CE_process()
        Dim sname As String = "SQL Server Compact Edition 3.5 SP2"
        Dim Setup_SQL_CE As String = download_SQL_CE()
        Dim proc As Process = install_SQL_CE(Setup_SQL_CE)
        With MenuApp
            .ProgressBar1.Value = 0
            .ProgressBar1.Maximum = 1000
            Do
                Threading.Thread.Sleep(1)
                .ProgressBar1.Value += 1
                If .ProgressBar1.Value = 1000 Then
                    .ProgressBar1.Value = 0
                End If
            Loop While Not proc.HasExited
            .ProgressBar1.Value = 0
            proc.Close()
        End With
        ' The installer is removed only after its process has exited, because the file is still in
        ' use while it runs.
        File.Delete(Setup_SQL_CE)
        Texte = IIf(My.Settings.Langue = 0, "Mise à jour de " + sname + " terminée.", _
            "Update of " + sname + " completed")
        mStatusbar.Text = Texte
        System.Threading.Thread.Sleep(2000)
    End Sub

    Private Function download_SQL_CE() As String

        Dim URL As String = "ftp://ftp.updates.example/appsillust/SQL_CE_35_SP2.msi"
        Dim taille = "3164160"
        ' The temp file name is the last URL segment, so repeated runs overwrite the same file.
        Dim outputFilename As String = System.IO.Path.GetTempPath & URL.Substring(URL.LastIndexOf("/") + 1)
        Dim nomapp As String = "SQL Server Compact Edition 3.5 SP2"

        Texte = IIf(My.Settings.Langue = 0, "Téléchargement de " + nomapp, "Download of " + nomapp)
        mStatusbar.Text = Texte
        outputFilename = downloadFile(URL, outputFilename, taille)
        Return outputFilename
    End Function

    Private Function install_SQL_CE(ByVal pSetupFilename As String) As Process
        Dim sname As String = "SQL Server Compact Edition 3.5 SP2"
        Dim startInfo As New ProcessStartInfo(pSetupFilename)
        startInfo.WindowStyle = ProcessWindowStyle.Hidden
        ' Unlike installApp, no TARGETDIR is passed, so the package's own default location is
        ' used.
        startInfo.Arguments = "/q"
        Texte = IIf(My.Settings.Langue = 0, "Installation de " + sname, _
            "Installation of " + sname)
        mStatusbar.Text = Texte
        Dim proc As Process = Process.Start(startInfo)
        Return proc
    End Function
#End Region

End Class

''' <summary>
''' Carries an already-localized message, so callers can show ex.Message directly to the user.
''' </summary>
Public Class UpdaterException
    Inherits System.Exception

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class
