Imports System.IO
Imports System.Net

''' <summary>
''' Compares the component list published on the update server with the components the local
''' ComponentManager knows, and can overwrite the local XML file with the downloaded text. A fetch
''' has to run first, through checkForUpdates, because that is what fills mRemoteComponentXml for
''' updateLocalComponentsXmlFromServer.
''' </summary>
Public Class Updater
    Private mUpdateSite As String
    Private mComponentManager As ComponentManager
    ''' <summary>
    ''' Raw XML text of the remote list, kept from the last successful fetch so it can be written to
    ''' disk later; it stays Nothing until a fetch succeeds.
    ''' </summary>
    Private mRemoteComponentXml As String
    ''' <summary>
    ''' Shared buffer that several methods reuse to build status and error text.
    ''' </summary>
    Dim Texte As String
    Dim Titre As String

    Public Sub New(ByRef pCompManager As ComponentManager)
        mComponentManager = pCompManager
    End Sub

    ''' <summary>
    ''' Returns the remote entries to install: an entry is added when there is no local entry or the
    ''' local one is not Equals to it. The server is contacted first, so a download or parse failure
    ''' reaches the caller as UpdaterException before any comparison.
    ''' </summary>
    Public Function checkForUpdates() As List(Of ComponentInfo)
        Dim updatesToInstall As New List(Of ComponentInfo)
        Dim remoteComponents As Hashtable = fetchComponentsFromServer()
        Dim localComponents As Hashtable = mComponentManager.components
        Dim componentName As String
        Dim remoteComponent As ComponentInfo
        Dim localComponent As ComponentInfo

        ' The keys are walked with an explicit enumerator that advances once per pass, for exactly
        ' Count passes.
        Dim comps As IEnumerator = remoteComponents.Keys.GetEnumerator
        comps.Reset()
        Dim i As Integer
        For i = 1 To remoteComponents.Count Step 1
            comps.MoveNext()
            componentName = comps.Current

            remoteComponent = remoteComponents(1)
            localComponent = localComponents(1)

            If localComponent Is Nothing OrElse Not localComponent.Equals(remoteComponent) Then
                updatesToInstall.Add(remoteComponent)
            End If
        Next
        Return updatesToInstall
    End Function

    ''' <summary>
    ''' Writes the XML captured by the last fetch over the local configuration file, and rethrows
    ''' any I/O failure as UpdaterException with a French message.
    ''' </summary>
    Public Sub updateLocalComponentsXmlFromServer()
        Try
            Dim updateStream As New StreamWriter(mComponentManager.localXmlConfFullFilename)
            updateStream.Write(mRemoteComponentXml)
            updateStream.Close()
        Catch ex As Exception
            Texte = "Impossible de mettre à jour le fichier components.xml.  (Raison: " & ex.Message & ")"
            Throw New UpdaterException(Texte)
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the remote list to a temporary file and parses it through the component manager.
    ''' It then reads the same file back as text for later saving and deletes it.
    ''' </summary>
    Private Function fetchComponentsFromServer() As Hashtable
        Dim content As Hashtable = Nothing
        Try

            Texte = "Téléchargement de la liste des composantes"


            Dim xmlFilename As String = downloadFile(My.Settings.updateServer & "/" & mComponentManager.xmlConfFilename)

            ' Parsing has to happen while the temporary file still exists, which is before it is
            ' read back and deleted.
            content = mComponentManager.readComponentConfig(xmlFilename)

            Dim oStreamReader As New StreamReader(xmlFilename)

            mRemoteComponentXml = oStreamReader.ReadToEnd()
            oStreamReader.Close()
            File.Delete(xmlFilename)
        Catch ex As Exception
            ' The user is alerted here, and the error is still rethrown to the caller.
            MsgBox("Une erreur est survenue, veuillez contacter le siège social (ERR302)", MsgBoxStyle.Critical)
            ' The caller gets the error, not Nothing to compare.
            Throw New UpdaterException(ex.Message)
        End Try
        Return content
    End Function

    ''' <summary>
    ''' Returns the path that was written, using a fresh temporary file when no name is given. Only
    ''' WebException is translated here; an UpdaterException from DownloadChunks passes through
    ''' unchanged.
    ''' </summary>
    Private Function downloadFile(ByVal pUrl As String, Optional ByVal pFilename As String = Nothing) As String
        Try
            If pFilename Is Nothing Then
                pFilename = Path.GetTempFileName()
            End If
            DownloadChunks(pUrl, pFilename)

            Return pFilename
        Catch ex As WebException
            Texte = ex.Message & " (Raison: " & ex.Status.ToString() & ")"
            Throw New UpdaterException(Texte)
        End Try
    End Function

    Private Sub DownloadChunks(ByVal sURL As String, ByVal Filename As String) 'downloads a file to disk in chunks

        Dim OutFileStream As FileStream
        Dim InStream As Stream
        Dim Response As HttpWebResponse = Nothing

        ' The file is created before the request is sent, so it exists, possibly empty, even when
        ' the download fails.
        OutFileStream = New FileStream(Filename, FileMode.Create)
        Dim Request As HttpWebRequest

        Dim BytesReceived As Byte()
        Dim NumBytesRead As Integer

        ' ReDim with bound 999 gives 1000 elements, indices 0 to 999, which matches the read count
        ' of 1000.
        ReDim BytesReceived(999)

        Try

            Request = CType(HttpWebRequest.Create(sURL), HttpWebRequest)

            Response = CType(Request.GetResponse(), HttpWebResponse)

            InStream = Request.GetResponse.GetResponseStream() 'get the stream from the internet file


            ' Read returns 0 only at end of stream, and a short read of, say, 400 bytes writes
            ' just those 400.
            Do
                NumBytesRead = InStream.Read(BytesReceived, 0, 1000) 'read up to 1000 bytes from the stream

                OutFileStream.Write(BytesReceived, 0, NumBytesRead) 'and write the bytes to the hard drive
            Loop Until NumBytesRead = 0 ' exit loop

            InStream.Close()

        Catch
            ' A failed download goes to the caller as an error, not as a whole file.
            Throw New UpdaterException(Err.Description)
        Finally
            ' These steps run on success and on failure, so the file handle and the response are
            ' released either way.
            OutFileStream.Close()
            If Response IsNot Nothing Then Response.Close()
        End Try

    End Sub

End Class

Public Class UpdaterException
    Inherits System.Exception
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class
