''' <summary>
''' Carries the data for one component as plain read-write properties: an id, a display order,
''' names, texts, versions, dates and descriptions (each with a parallel En variant), a Long size,
''' and SetupProfile and Launcher objects. No property validates or converts its value, so Nothing
''' is accepted anywhere. Equals compares every content property except Ordre, and GetHashCode uses
''' only id. The two agree because equal objects must already share an id.
''' </summary>
Public Class ComponentInfo

    Private mId As [String]
    Public Property id() As [String]
        Get
            Return mId
        End Get
        Set(ByVal value As [String])
            mId = value
        End Set
    End Property

    ''' <summary>
    ''' Ordre is left out of Equals, so two components that differ only in this position compare
    ''' equal.
    ''' </summary>
    Private mOrdre As Int32
    Public Property Ordre() As Int32
        Get
            Return mOrdre
        End Get
        Set(ByVal value As Int32)
            mOrdre = value
        End Set
    End Property

    Private mName As [String]
    Public Property name() As [String]
        Get
            Return mName
        End Get
        Set(ByVal value As [String])
            mName = value
        End Set
    End Property

    Private mNameEn As [String]
    Public Property nameEn() As [String]
        Get
            Return mNameEn
        End Get
        Set(ByVal value As [String])
            mNameEn = value
        End Set
    End Property

    Private mTexte As [String]
    Public Property texte() As [String]
        Get
            Return mTexte
        End Get
        Set(ByVal value As [String])
            mTexte = value
        End Set
    End Property

    Private mTexteEn As [String]
    Public Property texteEN() As [String]
        Get
            Return mTexteEn
        End Get
        Set(ByVal value As [String])
            mTexteEn = value
        End Set
    End Property

    Private mVersion As [String]
    Public Property version() As [String]
        Get
            Return mVersion
        End Get
        Set(ByVal value As [String])
            mVersion = value
        End Set
    End Property

    Private mLastVersion As [String]
    Public Property last_version() As [String]
        Get
            Return mLastVersion
        End Get
        Set(ByVal value As [String])
            mLastVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Both date properties are kept as String, so no date parsing or format check happens on
    ''' assignment.
    ''' </summary>
    Private mDateVersion As [String]
    Public Property DateVersion() As [String]
        Get
            Return mDateVersion
        End Get
        Set(ByVal value As [String])
            mDateVersion = value
        End Set
    End Property

    Private mDateVersionEN As [String]
    Public Property DateVersionEN() As [String]
        Get
            Return mDateVersionEN
        End Get
        Set(ByVal value As [String])
            mDateVersionEN = value
        End Set
    End Property

    Private mDescription As [String]
    Public Property description() As [String]
        Get
            Return mDescription
        End Get
        Set(ByVal value As [String])
            mDescription = value
        End Set
    End Property

    Private mDescriptionEn As [String]
    Public Property descriptionEn() As [String]
        Get
            Return mDescriptionEn
        End Get
        Set(ByVal value As [String])
            mDescriptionEn = value
        End Set
    End Property

    ''' <summary>
    ''' Taille is compared by value in Equals, for example 2048 against 2048 matches regardless of
    ''' the boxed instances.
    ''' </summary>
    Private mTaille As Long
    Public Property Taille() As Long
        Get
            Return mTaille
        End Get
        Set(ByVal value As Long)
            mTaille = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning stores the reference itself, so the component and the caller share one
    ''' SetupProfile object and later changes to it show through here.
    ''' </summary>
    Private mSetupProfile As SetupProfile
    Public Property setupProfile() As SetupProfile
        Get
            Return mSetupProfile
        End Get
        Set(ByVal value As SetupProfile)
            mSetupProfile = value
        End Set
    End Property

    Private mLauncher As Launcher
    Public Property launcher() As Launcher
        Get
            Return mLauncher
        End Get
        Set(ByVal value As Launcher)
            mLauncher = value
        End Set
    End Property

    Public Overrides Function Equals(ByVal other As [Object]) As [Boolean]
        ' TypeOf on Nothing yields False, so a null argument is rejected by the type test;
        ' derived-class instances still pass.
        If other Is Nothing Or Not (TypeOf other Is ComponentInfo) Then
            Return False
        End If
        Dim castOther As ComponentInfo = DirectCast(other, ComponentInfo)
        ' The shared String.Equals is ordinal and case-sensitive and counts two Nothing values as
        ' equal, so name "Abc" versus "abc" fails while both nameEn unset passes. setupProfile and
        ' launcher go through the two-argument Equals, and the chain stops at the first mismatch.
        If [String].Equals(Me.id, castOther.id) AndAlso [String].Equals(Me.name, castOther.name) AndAlso [String].Equals(Me.nameEn, castOther.nameEn) AndAlso [String].Equals(Me.texte, castOther.texte) AndAlso [String].Equals(Me.texteEN, castOther.texteEN) AndAlso [String].Equals(Me.version, castOther.version) AndAlso [String].Equals(Me.last_version, castOther.last_version) _
            AndAlso [String].Equals(Me.DateVersion, castOther.DateVersion) AndAlso [String].Equals(Me.DateVersionEN, castOther.DateVersionEN) AndAlso [String].Equals(Me.description, castOther.description) AndAlso [String].Equals(Me.descriptionEn, castOther.descriptionEn) AndAlso Long.Equals(Me.Taille, castOther.Taille) AndAlso SetupProfile.Equals(Me.setupProfile, castOther.setupProfile) AndAlso Launcher.Equals(Me.launcher, castOther.launcher) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Overrides Function GetHashCode() As Integer
        ' Equal objects always have equal ids, which keeps this hash consistent with Equals. id
        ' must be set before hashing and must not change while the object is in a hashed
        ' collection.
        Return id.GetHashCode()
    End Function

End Class
