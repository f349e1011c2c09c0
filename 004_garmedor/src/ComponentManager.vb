' Reads two local XML files, a component list and an update-content list, into hashtables keyed by
' each entry's id attribute. My.Settings.test decides whether the test or production file names
' and update server are used. The constructor calls refreshConfig, which runs readComponentConfig
' and then readUpdateConfig. For each component, the setup and launch child nodes go to
' handleSetupNode and handleLauncherNode, which build a SetupProfile and an ApplicationLauncher.
' Any failure while reading either file reaches the caller as a ComponentManagerException.
Imports System.Xml

''' <summary>
''' classe de gestion des composants de l'application.
''' </summary>
Public Class ComponentManager

    ''' <summary>
    ''' Set to True only after the constructor's first refreshConfig returns. A failed load throws
    ''' out of the constructor, and later refreshConfig calls never change this flag.
    ''' </summary>
    Private mIsReady As Boolean
    'Version 3 on_the_fly :
    'propriétés pour connaitre la configuration de chaque composant de la solution (sur le poste, détails, etc)
    Private mComponents As Hashtable
    ''' <summary>
    ''' Update entries keyed by their id attribute, with UpdateInfo values, replaced as a whole on
    ''' each refresh.
    ''' </summary>
    Private mUpdate As Hashtable


    ''' <summary>    
    ''' Indique si le manager est prêt à fonctionner.
    ''' </summary>
    Public ReadOnly Property isReady As Boolean
        Get
            Return mIsReady
        End Get
    End Property

    'Version 3 with on the fly
    Public ReadOnly Property components As Hashtable
        Get
            Return mComponents
        End Get
    End Property
    Public ReadOnly Property update As Hashtable
        Get
            Return mUpdate
        End Get
    End Property


    ''' <summary>
    ''' Nom du fichier de configuration contenant la liste des composants à installer.
    ''' </summary>
    Public ReadOnly Property xmlConfFilename As String
        Get
            ' The same My.Settings.test switch also picks the local file paths below and the
            ' update server in handleSetupNode, so all of these stay in one mode.
            If My.Settings.test Then
                Return My.Settings.xmlFilenameTest
            Else
                Return My.Settings.xmlFilename
            End If

        End Get
    End Property

    Public ReadOnly Property xmlUpdateFilename As String
        Get
            If My.Settings.test Then
                Return My.Settings.xmlUpdatenameTest
            Else
                Return My.Settings.xmlUpdatename
            End If

        End Get
    End Property

    Public ReadOnly Property xmlTaille As String
        Get
            Return My.Settings.xmlTaille
        End Get
    End Property


    ''' <summary>
    ''' Chemin complet vers le fichier de configuration local de la liste des composants à installer.
    ''' </summary>
    Public ReadOnly Property localXmlComponentConfFullFilename As String
        Get
            If My.Settings.test Then
                ' Built by plain concatenation with a backslash, so the file is always looked for
                ' directly in the application's startup directory.
                Return Application.StartupPath + "\" + My.Settings.xmlFilenameTest
            Else
                Return Application.StartupPath + "\" + My.Settings.xmlFilename
            End If
        End Get
    End Property
    Public ReadOnly Property localXmlUpdateConfFullFilename As String
        Get
            If My.Settings.test Then
                Return Application.StartupPath + "\" + My.Settings.xmlUpdatenameTest
            Else
                Return Application.StartupPath + "\" + My.Settings.xmlUpdatename
            End If
        End Get
    End Property

    ''' <summary>
    ''' Identifiant de cette application dans la liste des composants.
    ''' </summary>
    Public ReadOnly Property thisAppComponentId As String
        Get
            Return My.Settings.menuComponentId
        End Get
    End Property

    ''' <summary>
    ''' Identifiant de l'application de gestion des formulaires.
    ''' </summary>
    Public ReadOnly Property formsComponentId As String
        Get
            Return My.Settings.formsComponentId
        End Get
    End Property

    ''' <summary>
    ''' Constructeur standard.
    ''' </summary>
    Public Sub New()
        'Version 3 
        Me.mComponents = New Hashtable()

        ' The flag stays False while the first load runs.
        Me.mIsReady = False
        Me.mUpdate = New Hashtable

        ' If either file is missing or invalid, the ComponentManagerException escapes here and no
        ' manager is created.
        Me.refreshConfig()
        Me.mIsReady = True
    End Sub

    ''' <summary>
    ''' Rafraichi la configuration des composants à partir des fichiers locaux.
    ''' </summary>
    Public Sub refreshConfig()
        'Verison 3 on the fly (composant)
        Me.mComponents = Me.readComponentConfig(Me.localXmlComponentConfFullFilename)
        'Version 3 on the fiy (update)
        Me.mUpdate = Me.readUpdateConfig(Me.localXmlUpdateConfFullFilename)
    End Sub
    ''' <summary>
    ''' Lis en local le fichier de configuration des composants.
    ''' </summary>
    ''' <param name="pConfigFile">Fichier XML contenant la configuration</param>
    ''' <returns>Une hastable de composant.</returns>
    Public Function readComponentConfig(pConfigFile As String) As Hashtable
        ' Keys are component ids. A repeated id makes Hashtable.Add throw, and the catch below
        ' turns that into a ComponentManagerException.
        Dim lComponents As New Hashtable

        'Instanciation du lecteur
        Dim lReader As New XmlDocument
        Dim lnodeComponentList As XmlNodeList
        Dim lnodeComponent As XmlNode
        Dim lPreviousOrdre As Integer = 0

        ' Every failure in the loop is caught here and rethrown with only its message. This covers
        ' a missing id attribute, a missing child element (SelectSingleNode gives Nothing, so
        ' InnerText throws), a Taille text CLng cannot convert, and errors from the two handle
        ' methods.
        Try
            'lecture du fichier
            lReader.Load(pConfigFile)

            ' Only application elements directly under a components root are read. A file with
            ' none yields an empty table, not an error.
            lnodeComponentList = lReader.SelectNodes("/components/application")

            ' Known ids get fixed positions. Any other id gets one more than the entry read
            ' just before it, so its position depends on file order. For example, an unknown
            ' id right after uvie-BRIMETRO (3) gets 4, the same value as uvie-ulysse.
            For Each lnodeComponent In lnodeComponentList
                Dim lComponentInfo As New ComponentInfo()
                lComponentInfo.id = lnodeComponent.Attributes.GetNamedItem("id").Value
                'Routine pour  ordonner les composants
                Select Case lComponentInfo.id
                    Case "uvie-menu"
                        lComponentInfo.Ordre = 1
                    Case "uvie-illustration"
                        lComponentInfo.Ordre = 2
                    Case "uvie-BRIMETRO"
                        lComponentInfo.Ordre = 3
                    Case "uvie-ulysse"
                        lComponentInfo.Ordre = 4
                    Case "uvie-forms"
                        lComponentInfo.Ordre = 5
                    Case Else
                        lComponentInfo.Ordre = lPreviousOrdre + 1
                End Select
                lPreviousOrdre = lComponentInfo.Ordre
                ' Every one of these child elements is required, even if its text is empty. An
                ' absent one stops the whole read instead of skipping the entry.
                lComponentInfo.name = lnodeComponent.SelectSingleNode("Name").InnerText
                lComponentInfo.nameEn = lnodeComponent.SelectSingleNode("NameEN").InnerText
                lComponentInfo.texte = lnodeComponent.SelectSingleNode("Texte").InnerText
                lComponentInfo.texteEN = lnodeComponent.SelectSingleNode("TexteEN").InnerText
                lComponentInfo.version = lnodeComponent.SelectSingleNode("version").InnerText
                lComponentInfo.last_version = lnodeComponent.SelectSingleNode("lastversion").InnerText
                lComponentInfo.DateVersion = lnodeComponent.SelectSingleNode("DateVersion").InnerText
                lComponentInfo.DateVersionEN = lnodeComponent.SelectSingleNode("DateVersionEN").InnerText
                lComponentInfo.description = lnodeComponent.SelectSingleNode("description").InnerText
                lComponentInfo.descriptionEn = lnodeComponent.SelectSingleNode("descriptionEN").InnerText
                lComponentInfo.Taille = CLng(lnodeComponent.SelectSingleNode("Taille").InnerText)
                ' The setup and launch nodes are optional. When absent, setupProfile or launcher
                ' is left as Nothing, and callers must allow for that.
                lComponentInfo.setupProfile = Me.handleSetupNode(lnodeComponent.SelectSingleNode("setup"))
                lComponentInfo.launcher = Me.handleLauncherNode(lnodeComponent.SelectSingleNode("launch"))

                lComponents.Add(lComponentInfo.id, lComponentInfo)
            Next

        Catch erreur As Exception
            Throw New ComponentManagerException(erreur.Message)
        End Try

        'Retourne la liste des composents
        Return lComponents

    End Function

    ''' <summary>
    ''' Same pattern as readComponentConfig, applied to application elements under an update root,
    ''' with UpdateInfo entries keyed by id.
    ''' </summary>
    Public Function readUpdateConfig(pConfigFile As String) As Hashtable
        Dim lUpdate As New Hashtable

        'Instanciation du lecteur
        Dim lReader As New XmlDocument
        Dim lnodeComponentList As XmlNodeList

        Dim lnodeComponent As XmlNode
        Dim lPreviousOrdre As Integer = 0

        Try
            'lecture du fichier
            lReader.Load(pConfigFile)

            lnodeComponentList = lReader.SelectNodes("/update/application")

            For Each lnodeComponent In lnodeComponentList
                Dim lUpdateInfo As New UpdateInfo()
                lUpdateInfo.id = lnodeComponent.Attributes.GetNamedItem("id").Value

                ' Fixed ids take positions 1 to 6. Any other id takes the previous entry's
                ' position plus one. An unknown id after "boutton" (6) gets 7, and an unknown id
                ' placed first gets 1, the same as "version".
                Select Case lUpdateInfo.id
                    Case "version"
                        lUpdateInfo.Ordre = 1
                    Case "texte1"
                        lUpdateInfo.Ordre = 2
                    Case "texte2"
                        lUpdateInfo.Ordre = 3
                    Case "texte3"
                        lUpdateInfo.Ordre = 4
                    Case "listbox1"
                        lUpdateInfo.Ordre = 5
                    Case "boutton"
                        lUpdateInfo.Ordre = 6
                    Case Else
                        lUpdateInfo.Ordre = lPreviousOrdre + 1
                End Select
                lPreviousOrdre = lUpdateInfo.Ordre
                ' All eleven child elements must exist. Their inner text is stored as read, with
                ' no check on the location, size or link values.
                lUpdateInfo.Faire = lnodeComponent.SelectSingleNode("faire").InnerText
                lUpdateInfo.Texte = lnodeComponent.SelectSingleNode("texte").InnerText
                lUpdateInfo.LocationTexte = lnodeComponent.SelectSingleNode("location").InnerText
                lUpdateInfo.SizeTexte = lnodeComponent.SelectSingleNode("size").InnerText


                lUpdateInfo.DebutLink = lnodeComponent.SelectSingleNode("debut_link").InnerText
                lUpdateInfo.LongueurLink = lnodeComponent.SelectSingleNode("longueur_link").InnerText
                lUpdateInfo.LinkTexte = lnodeComponent.SelectSingleNode("link").InnerText

                lUpdateInfo.TexteEn = lnodeComponent.SelectSingleNode("texteEn").InnerText
                lUpdateInfo.LocationTexteEn = lnodeComponent.SelectSingleNode("locationEn").InnerText
                lUpdateInfo.SizeTexteEn = lnodeComponent.SelectSingleNode("sizeEn").InnerText


                lUpdateInfo.DebutLinkEn = lnodeComponent.SelectSingleNode("debut_linkEn").InnerText
                lUpdateInfo.LongueurLinkEn = lnodeComponent.SelectSingleNode("longueur_linkEn").InnerText
                lUpdateInfo.LinkTexteEn = lnodeComponent.SelectSingleNode("linkEn").InnerText

                lUpdate.Add(lUpdateInfo.id, lUpdateInfo)
            Next
        Catch erreur As Exception
            Throw New ComponentManagerException(erreur.Message)
        End Try

        'Retourne la liste des composents
        Return lUpdate

    End Function
    ''' <summary>
    ''' Builds the launcher from the launch node. A non-empty programFiles takes precedence over
    ''' fullPath. Having neither is treated as an invalid server file.
    ''' </summary>
    Private Function handleLauncherNode(pNode As XmlNode) As Launcher
        If (pNode Is Nothing) Then
            Return Nothing
        End If

        Dim lProgramFiles As XmlNode = pNode.SelectSingleNode("programFiles")
        Dim lFullPath As XmlNode = pNode.SelectSingleNode("fullPath")
        Dim lExec As String = Nothing
        Dim lWorkingDir As String = Nothing

        If ((lProgramFiles IsNot Nothing) AndAlso (Not String.IsNullOrEmpty(lProgramFiles.InnerText))) Then
            ' programFiles is relative to the directory returned by MenuApp.getDefaultDirectory.
            ' For example, "App\run.exe" becomes that directory, a backslash, then "App\run.exe".
            Dim localPath As String = MenuApp.getDefaultDirectory("")
            lExec = localPath & "\" & lProgramFiles.InnerText
        ElseIf ((lFullPath IsNot Nothing) AndAlso (Not String.IsNullOrEmpty(lFullPath.InnerText))) Then
            lExec = lFullPath.InnerText
        Else
            ' A Langue of 0 selects the French text. Any other value selects English.
            Dim lError As String = IIf(My.Settings.Langue = 0, "Le fichier de mise à jour sur le serveur est invalide. Veuillez contacter le siège social.", "The update file on the server is invalid. Please contact the Head Office.")
            Throw New ComponentManagerException(lError)
        End If

        ' The working directory is optional. When it is absent or empty it stays Nothing, and
        ' ApplicationLauncher.launch then leaves the process's working directory unset.
        Dim lWorkingDirNode As XmlNode = pNode.SelectSingleNode("workingDir")
        If ((lWorkingDirNode IsNot Nothing) AndAlso (Not String.IsNullOrEmpty(lWorkingDirNode.InnerText))) Then
            ' Like programFiles, workingDir is taken relative to the default directory, even when
            ' the executable came from fullPath.
            lWorkingDir = MenuApp.getDefaultDirectory("") + "\" + lWorkingDirNode.InnerText
        End If

        Return New ApplicationLauncher(lExec, lWorkingDir)
    End Function

    ''' <summary>
    ''' Checks the setup node and builds a SetupProfile from its url, its type and an optional
    ''' extraction path. A missing or empty url or type throws.
    ''' </summary>
    Private Function handleSetupNode(pNode As XmlNode) As SetupProfile
        If (pNode Is Nothing) Then Return Nothing

        Dim lUrlNode As XmlNode = pNode.SelectSingleNode("url")
        Dim lTypeNode As XmlNode = pNode.SelectSingleNode("type")
        Dim lExtractPath As XmlNode = pNode.SelectSingleNode("programFiles")

        If ((lUrlNode Is Nothing) OrElse (lTypeNode Is Nothing) OrElse
                (String.IsNullOrEmpty(lUrlNode.InnerText)) OrElse (String.IsNullOrEmpty(lTypeNode.InnerText))) Then

            Dim lError As String = IIf(My.Settings.Langue = 0, "Le fichier de mise à jour sur le serveur est invalide. Veuillez contacter le siège social.", "The update file on the server is invalid. Please contact the Head Office.")
            Throw New ComponentManagerException(lError)
        End If

        ' The comparison is exact and case-sensitive. Only the spelling "sfxZip" requires a
        ' non-empty programFiles element here.
        If ((lTypeNode.InnerText.Equals("sfxZip")) AndAlso ((lExtractPath Is Nothing) OrElse (String.IsNullOrEmpty(lExtractPath.InnerText)))) Then
            Dim lError As String = IIf(My.Settings.Langue = 0, "Le fichier de mise à jour sur le serveur est invalide. Veuillez contacter le siège social.", "The update file on the server is invalid. Please contact the Head Office.")
            Throw New ComponentManagerException(lError)
        End If

        Dim url As String = lUrlNode.InnerText
        If (My.Settings.test) Then
            ' Only the part of the configured url after its last "/" is kept, joined to the server
            ' from the settings. For "x/y/setup.msi" this gives the server, "/", then "setup.msi".
            ' A url with no "/" has LastIndexOf equal to -1, so the whole string is kept.
            url = My.Settings.updateServerTest & "/" & url.Substring(url.LastIndexOf("/") + 1)
        Else
            url = My.Settings.updateServer & "/" & url.Substring(url.LastIndexOf("/") + 1)
        End If

        Dim lExtract As String = Nothing
        If (Not (lExtractPath Is Nothing)) Then
            ' The path goes two levels above the startup directory. It is built whenever the
            ' element exists, even with empty text, in which case it is just the startup path
            ' followed by "\..\..\".
            lExtract = Application.StartupPath & "\..\..\" & lExtractPath.InnerText
        End If

        ' SetupProfile converts the type text without regard to case. An unrecognised type becomes
        ' SetupType.undefined, not an error.
        Dim lSetup As New SetupProfile(url, lTypeNode.InnerText, lExtract)
        Return lSetup
    End Function


End Class

''' <summary>
''' Classe d'exception.
''' </summary>
Public Class ComponentManagerException
    Inherits Exception

    ''' <summary>
    ''' Constructeur standard.
    ''' </summary>
    ''' <param name="pMessage">Message</param>
    Public Sub New(pMessage As String)
        ' Only the message is kept. Wrapped exceptions lose their original type and stack trace.
        MyBase.New(pMessage)
    End Sub

End Class
