''' <summary>
''' Carries one update entry as plain read-write properties: an id, a display order, a Faire value
''' and several text pieces (Texte, LocationTexte, SizeTexte, DebutLink, LongueurLink, LinkTexte),
''' each with a parallel En variant. No property validates or transforms its value, so Nothing and
''' empty strings are stored as given. Equality checks every text property and the id but ignores
''' Ordre, and hashing uses id alone, so the two stay consistent because equal objects must already
''' share an id.
''' </summary>
Public Class UpdateInfo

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
    ''' Ordre is the one property Equals does not compare, so two entries that differ only in order
    ''' are treated as the same update.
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

    Private mFaire As [String]
    Public Property Faire() As [String]
        Get
            Return mFaire
        End Get
        Set(ByVal value As [String])
            mFaire = value
        End Set
    End Property

    Private mTexte As [String]
    Public Property Texte() As [String]
        Get
            Return mTexte
        End Get
        Set(ByVal value As [String])
            mTexte = value
        End Set
    End Property

    Private mTexteEn As [String]
    Public Property TexteEn() As [String]
        Get
            Return mTexteEn
        End Get
        Set(ByVal value As [String])
            mTexteEn = value
        End Set
    End Property

    Private mLocationTexte As [String]
    Public Property LocationTexte() As [String]
        Get
            Return mLocationTexte
        End Get
        Set(ByVal value As [String])
            mLocationTexte = value
        End Set
    End Property

    Private mLocationTexteEn As [String]
    Public Property LocationTexteEn() As [String]
        Get
            Return mLocationTexteEn
        End Get
        Set(ByVal value As [String])
            mLocationTexteEn = value
        End Set
    End Property


    Private mSizeTexte As [String]
    Public Property SizeTexte() As [String]
        Get
            Return mSizeTexte
        End Get
        Set(ByVal value As [String])
            mSizeTexte = value
        End Set
    End Property

    Private mSizeTexteEn As [String]
    Public Property SizeTexteEn() As [String]
        Get
            Return mSizeTexteEn
        End Get
        Set(ByVal value As [String])
            mSizeTexteEn = value
        End Set
    End Property

    ''' <summary>
    ''' DebutLink and LongueurLink are held as String, so no numeric parsing or range check happens
    ''' here; whoever reads them must convert them.
    ''' </summary>
    Private mDebutLink As [String]
    Public Property DebutLink() As [String]
        Get
            Return mDebutLink
        End Get
        Set(ByVal value As [String])
            mDebutLink = value
        End Set
    End Property

    Private mDebutLinkEn As [String]
    Public Property DebutLinkEn() As [String]
        Get
            Return mDebutLinkEn
        End Get
        Set(ByVal value As [String])
            mDebutLinkEn = value
        End Set
    End Property


    ''' <summary>
    ''' Like DebutLink, this length value stays a string, so a value such as "12" is stored exactly
    ''' as supplied.
    ''' </summary>
    Private mLongueurLink As [String]
    Public Property LongueurLink() As [String]
        Get
            Return mLongueurLink
        End Get
        Set(ByVal value As [String])
            mLongueurLink = value
        End Set
    End Property

    Private mLongueurLinkEn As [String]
    Public Property LongueurLinkEn() As [String]
        Get
            Return mLongueurLinkEn
        End Get
        Set(ByVal value As [String])
            mLongueurLinkEn = value
        End Set
    End Property

    Private mLinkTexte As [String]
    Public Property LinkTexte() As [String]
        Get
            Return mLinkTexte
        End Get
        Set(ByVal value As [String])
            mLinkTexte = value
        End Set
    End Property

    Private mLinkTexteEn As [String]
    Public Property LinkTexteEn() As [String]
        Get
            Return mLinkTexteEn
        End Get
        Set(ByVal value As [String])
            mLinkTexteEn = value
        End Set
    End Property


    Public Overrides Function Equals(ByVal other As [Object]) As [Boolean]
        ' TypeOf on Nothing yields False, so the type test alone already rejects a null argument;
        ' instances of derived classes pass the test.
        If other Is Nothing Or Not (TypeOf other Is UpdateInfo) Then
            Return False
        End If
        Dim castOther As UpdateInfo = DirectCast(other, UpdateInfo)
        ' The shared String.Equals is ordinal, case-sensitive and treats two Nothing values as
        ' equal, so LinkTexte "Lien" against "lien" fails while two unset fields match; evaluation
        ' stops at the first differing property.
        If [String].Equals(Me.id, castOther.id) AndAlso [String].Equals(Me.Faire, castOther.Faire) AndAlso [String].Equals(Me.Texte, castOther.Texte) AndAlso [String].Equals(Me.TexteEn, castOther.TexteEn) AndAlso [String].Equals(Me.LocationTexte, castOther.LocationTexte) AndAlso [String].Equals(Me.LocationTexteEn, castOther.LocationTexteEn) AndAlso [String].Equals(Me.SizeTexte, castOther.SizeTexte) AndAlso [String].Equals(Me.SizeTexteEn, castOther.SizeTexteEn) _
            AndAlso [String].Equals(Me.DebutLink, castOther.DebutLink) AndAlso [String].Equals(Me.DebutLinkEn, castOther.DebutLinkEn) AndAlso [String].Equals(Me.LongueurLink, castOther.LongueurLink) AndAlso [String].Equals(Me.LongueurLinkEn, castOther.LongueurLinkEn) AndAlso [String].Equals(Me.LinkTexte, castOther.LinkTexte) AndAlso [String].Equals(Me.LinkTexteEn, castOther.LinkTexteEn) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Overrides Function GetHashCode() As Integer
        ' Hashing on id alone fits Equals, because equal objects always have equal ids. id must be
        ' set before the object is hashed, and it must not change while the object sits in a
        ' hashed collection, or later lookups miss it.
        Return id.GetHashCode()
    End Function
End Class
