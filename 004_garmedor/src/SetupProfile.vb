''' <summary>
''' Classe servant à regrouper les informations du fichier txt de type setup.
''' </summary>
Public Class SetupProfile

    ''' <summary>
    ''' Valeur possible pour le type de setup msi.
    ''' </summary>
    Public Const TYPE_MSI As String = "msi"
    ''' <summary>
    ''' Valeur possible pour le type de setup wise.
    ''' </summary>
    Public Const TYPE_WISE As String = "wise"
    ''' <summary>
    ''' Valeur possible pour le type de setup compressé.
    ''' </summary>
    Public Const TYPE_SFXZIP As String = "sfxZip"

    Private mUrl As String = ""
    ''' <summary>
    ''' These defaults only matter before construction; the constructor always overwrites all
    ''' three fields.
    ''' </summary>
    Private mType As SetupType = SetupType.undefined
    Private mExtractPath As String = ""

    ''' <summary>
    ''' Url vers le setup à lancer.
    ''' </summary>
    Public ReadOnly Property url As String
        Get
            Return mUrl
        End Get
    End Property

    ''' <summary>
    ''' Type de setup.
    ''' </summary>
    Public ReadOnly Property type As SetupType
        Get
            Return mType
        End Get
    End Property

    ''' <summary>
    ''' Chemin d'extraction pour les setups compressés.
    ''' </summary>
    Public ReadOnly Property extractPath As String
        Get
            Return mExtractPath
        End Get
    End Property

    ''' <summary>
    ''' Constructeur par défaut.
    ''' </summary>
    ''' <param name="pUrl">Url du setup</param>
    ''' <param name="pType">Type de setup</param>
    ''' <param name="pExtractPath">Chemin d'extraction du setup (interne aux setups compressés)</param>
    Public Sub New(pUrl As String, pType As String, pExtractPath As String)
        mUrl = pUrl
        ' The type text is reduced to the enum, so its original casing and any unrecognised
        ' value are not kept.
        mType = string2SetupType(pType)
        Me.mExtractPath = pExtractPath
    End Sub

    ''' <summary>
    ''' Transforme un string en type setup.
    ''' </summary>
    ''' <param name="pType">String à transformer.</param>
    ''' <returns>SetupType correspondant.</returns>
    Private Function string2SetupType(pType As String) As SetupType
        ' Matching ignores case, so "MSI" gives msi. Nothing or any unrecognised text gives
        ' undefined instead of an error.
        If (Not (pType Is Nothing)) Then
            If (pType.ToLower.Equals(TYPE_MSI.ToLower)) Then
                Return SetupType.msi
            ElseIf (pType.ToLower.Equals(TYPE_SFXZIP.ToLower)) Then
                Return SetupType.sfxZip
            ElseIf (pType.ToLower.Equals(TYPE_WISE.ToLower)) Then
                Return SetupType.wise
            End If
        End If

        Return SetupType.undefined
    End Function

    ''' <summary>
    ''' Surcharge de la méthode Equals().
    ''' </summary>
    ''' <param name="other">Autre objet à tester.</param>
    ''' <returns>Retourne True si les deux SetupProfile sont équivalents, False sinon.</returns>
    Public Overloads Overrides Function Equals(other As Object) As Boolean
        If (other Is Nothing Or Not (TypeOf other Is SetupProfile)) Then
            Return False
        End If

        Dim profile As SetupProfile = CType(other, SetupProfile)

        ' The extraction path is not compared, so profiles that differ only in extraction path
        ' are equal.
        If ((String.Equals(Me.mUrl, profile.mUrl)) AndAlso (Me.mType = profile.mType)) Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Teste si deux objets sont équivalents, cela inclue la possibilité que les deux objets soient des références nulles.
    ''' </summary>
    ''' <param name="pTypeA">Objet à tester.</param>
    ''' <param name="pTypeB">Objet à tester.</param>
    ''' <returns>Retourne True si les objets sont équivalents, false sinon.</returns>
    Public Overloads Shared Function Equals(pTypeA As Object, pTypeB As Object) As Boolean
        ' Two Nothing references are equal. Otherwise the first object's own Equals decides,
        ' so argument order matters when the types differ.
        If (pTypeA Is Nothing) Then
            If (pTypeB Is Nothing) Then
                Return True
            Else
                Return False
            End If
        Else
            Return pTypeA.Equals(pTypeB)
        End If
    End Function

    ''' <summary>
    ''' Surcharge de la méthode GetHashCode()
    ''' </summary>
    ''' <returns>Code de hachage de l'objet.</returns>
    Public Overrides Function GetHashCode() As Integer
        ' Only the URL is hashed. Equal profiles always have equal URLs, so their hash codes
        ' match.
        Return Me.mUrl.GetHashCode()
    End Function
End Class
