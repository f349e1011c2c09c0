''' <summary>
''' Holds a start date, five Taux values, Penalite and SansPenalite amounts, and band limits from
''' BandeDebut to BandeFin, with a BoniBande value for each of bands one to four. Equals gives the
''' class value equality: two instances match only when all eighteen properties match.
''' </summary>
Public Class ComponentInfo
    Property DateDebut As Date
    Property Taux1 As Decimal
    Property Taux2 As Decimal
    Property Taux3 As Decimal
    Property Taux4 As Decimal
    Property Taux5 As Decimal
    Property Penalite As Decimal
    Property SansPenalite As Decimal
    Property BandeDebut As Long
    Property Bande1 As Long
    Property BoniBande1 As Decimal
    Property Bande2 As Long
    Property BoniBande2 As Decimal
    Property Bande3 As Long
    Property BoniBande3 As Decimal
    Property Bande4 As Long
    Property BoniBande4 As Decimal
    Property BandeFin As Long
    Public Overrides Function Equals(ByVal other As Object) As Boolean

        ' A null argument or any object that is not a ComponentInfo returns False before the cast,
        ' so DirectCast cannot throw. Instances of subclasses pass this check.
        If other Is Nothing Or TypeOf other Is ComponentInfo = False Then
            Return False
        End If
        Dim toCompare As ComponentInfo = DirectCast(other, ComponentInfo)
        ' Object.Equals boxes the Long band limits and compares their values. Decimal.Equals
        ' compares numeric value, so 1.0 and 1.00 count as equal.
        If Date.Equals(Me.DateDebut, toCompare.DateDebut) AndAlso
        Decimal.Equals(Me.Taux1, toCompare.Taux1) AndAlso
        Decimal.Equals(Me.Taux2, toCompare.Taux2) AndAlso
        Decimal.Equals(Me.Taux3, toCompare.Taux3) AndAlso
        Decimal.Equals(Me.Taux4, toCompare.Taux4) AndAlso
        Decimal.Equals(Me.Taux5, toCompare.Taux5) AndAlso
        Decimal.Equals(Me.Penalite, toCompare.Penalite) AndAlso
        Decimal.Equals(Me.SansPenalite, toCompare.SansPenalite) AndAlso
        Object.Equals(Me.BandeDebut, toCompare.BandeDebut) AndAlso
        Object.Equals(Me.Bande1, toCompare.Bande1) AndAlso
        Decimal.Equals(Me.BoniBande1, toCompare.BoniBande1) AndAlso
        Object.Equals(Me.Bande2, toCompare.Bande2) AndAlso
        Decimal.Equals(Me.BoniBande2, toCompare.BoniBande2) AndAlso
        Object.Equals(Me.Bande3, toCompare.Bande3) AndAlso
        Decimal.Equals(Me.BoniBande3, toCompare.BoniBande3) AndAlso
        Object.Equals(Me.Bande4, toCompare.Bande4) AndAlso
        Decimal.Equals(Me.BoniBande4, toCompare.BoniBande4) AndAlso
        Object.Equals(Me.BandeFin, toCompare.BandeFin) Then
            Return True

        Else
            Return False
        End If
    End Function
    Public Overrides Function GetHashCode() As Integer
        ' Every instance returns the same code, so equal objects always share a hash code, as
        ' hashed collections require.
        Return 1.GetHashCode()
    End Function

End Class
