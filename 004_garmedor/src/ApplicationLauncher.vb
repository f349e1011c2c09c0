Imports System.IO

''' <summary>
''' Classe représentant un launcher pour la lancement d'une application.
''' </summary>
Public Class ApplicationLauncher
    Inherits Launcher

    ''' <summary>
    ''' Chemin vers l'exécutable.
    ''' </summary>
    Private mExecutable As String
    ''' <summary>
    ''' Répertoire de travail pour l'exécution.
    ''' </summary>
    Private mWorkingDir As String
    Private Texte As String
    Private Titre As String

    ''' <summary>
    ''' Chemin vers l'exécutable.
    ''' </summary>
    Public ReadOnly Property executable As String
        Get
            Return mExecutable
        End Get
    End Property

    ''' <summary>
    ''' Répertoire de travail à utiliser lors du lancement de l'exécutable.
    ''' </summary>
    Public ReadOnly Property workingDir As String
        Get
            Return mWorkingDir
        End Get
    End Property

    ''' <summary>
    ''' Constructeur standard.
    ''' </summary>
    ''' <param name="pExec">Chemin vers l'exécutable.</param>
    ''' <param name="pWorkingDir">Répertoire de travail à l'exécution.</param>
    Public Sub New(pExec As String, pWorkingDir As String)
        Me.mExecutable = pExec
        Me.mWorkingDir = pWorkingDir
    End Sub

    ''' <summary>
    ''' Start le process correspondant à l'exécutable.
    ''' </summary>
    Public Overrides Sub launch()
        ' File.Exists also returns False for a null or empty path, so a launcher without an
        ' executable shows the error message and starts nothing.
        If (IO.File.Exists(mExecutable)) Then
            Dim startInfo As ProcessStartInfo = New ProcessStartInfo(Me.mExecutable)
            startInfo.WindowStyle = ProcessWindowStyle.Normal
            ' An empty working directory is left unset, so the process starts with the default
            ' directory instead of an empty path.
            If (Not String.IsNullOrEmpty(Me.workingDir)) Then
                startInfo.WorkingDirectory = Me.workingDir
            End If

            Process.Start(startInfo)
        Else
            ' Langue 1 selects the English text; any other value selects French. Texte and
            ' Titre are only assigned on this error path.
            Texte = IIf(My.Settings.Langue = 1, "Cannot Find " & mExecutable, mExecutable & " est inexistant")
            Titre = IIf(My.Settings.Langue = 1, "Error", "Erreur")
            MessageBox.Show(Texte, Titre, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
    End Sub

    ''' <summary>
    ''' Surcharge de la méthode Equals().
    ''' </summary>
    ''' <param name="other">Autre objet à tester.</param>
    ''' <returns>Retourne True si les deux ApplicationLauncher sont équivalents, False sinon.</returns>
    Public Overloads Overrides Function Equals(other As Object) As Boolean
        If (other Is Nothing Or Not (TypeOf other Is ApplicationLauncher)) Then
            Return False
        End If

        Dim launcher As ApplicationLauncher = CType(other, ApplicationLauncher)

        ' The shared String.Equals is used so that two Nothing values compare as equal.
        If ((String.Equals(Me.mExecutable, launcher.executable)) AndAlso (String.Equals(Me.mWorkingDir, launcher.workingDir))) Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Teste si deux objets sont équivalents, cela inclue la possibilité que les deux objets soient des références nulles.
    ''' </summary>
    ''' <param name="pLauncherA">Objet à tester.</param>
    ''' <param name="pLauncherB">Objet à tester.</param>
    ''' <returns>Retourne True si les objets sont équivalents, false sinon.</returns>
    Public Overloads Shared Function Equals(pLauncherA As Object, pLauncherB As Object) As Boolean
        ' Two Nothing references are equal. Otherwise the first object's own Equals decides,
        ' so the result can depend on argument order when the two objects are of different
        ' types.
        If (pLauncherA Is Nothing) Then
            If (pLauncherB Is Nothing) Then
                Return True
            Else
                Return False
            End If
        Else
            Return pLauncherA.Equals(pLauncherB)
        End If
    End Function

    ''' <summary>
    ''' Surcharge de la méthode GetHashCode()
    ''' </summary>
    ''' <returns>Code de hachage de l'objet.</returns>
    Public Overrides Function GetHashCode() As Integer
        ' Only the executable is hashed, Nothing as 0. Launchers that are equal always share the
        ' executable, so equal objects keep equal hash codes.
        Return If(Me.mExecutable Is Nothing, 0, Me.mExecutable.GetHashCode())
    End Function
End Class
