' Projects a withdrawal schedule out of a set of term deposits, year by year, and writes one
' illustration row per year into DonneesIllust. Rachat clears the output and lets
' Calcul.initialise build the in-memory deposit table. For each year it then takes age, balance
' and Minimum/Maximum from CalculMinMax, fixes the year's payment, and walks the days, renewing
' deposits on their anniversaries and drawing each payment from them. CalculValeurAcc and
' CalculTaux supply accumulated values and growth factors. LoadTableFacteur must run before
' Rachat, because CalculMinMax reads TableFacteur by age, and AvecPenaliteRachat is module state
' that initialise sets and Rachat reads.
Imports System.Data.SqlServerCe

Module CalculManager

    ''' <summary>
    ''' Row N is read as the factors for age N, so the Age column loaded by LoadTableFacteur must
    ''' start at 0 with no gaps and cover every age the projection reaches.
    ''' </summary>
    Public TableFacteur As DataTable
    ''' <summary>
    ''' Calcul.initialise sets this to False when slot 6 is chosen, and back to True otherwise.
    ''' </summary>
    Public AvecPenaliteRachat As Boolean = True

    ''' <summary>
    ''' Results are the DonneesIllust rows written by SaveChiffre, and the returned value is filled
    ''' only when CalculPrimeMinMaxSeul is True. In that mode, years before payments start are still
    ''' saved, and the function returns the Minimum and Maximum of the first year whose payment is
    ''' set from CalculMinMax.
    ''' </summary>
    Public Function Rachat(ByVal Info As Donnees, Optional ByVal CalculPrimeMinMaxSeul As Boolean = False) As ResultatPourMenu
        'Déclaration des variables
        'Générales
        Dim Calcul As Calcul = Nothing   'Variable pour calculer les valeurs rachetables
        ' Filter for DataTable.Select, so a payment day only draws on deposits whose Montant is
        ' not zero.
        Dim ChoixDepot As String = "Montant <> 0"
        ' Once set to True it is never reset, so every later payment day in the run draws nothing
        ' from the deposits.
        Dim DepotsEpuises As Boolean = False
        ' Exponent for indexing the rente; it advances only in the Case Else branch, so the first
        ' indexed year uses exponent 0.
        Dim IDChiffre As Integer = 0

        'Suppression des chiffres de la base de données
        Dim CmdDel As New SqlCeCommand("DELETE FROM DonneesIllust", connection)
        ' This sits outside the Try, so a database failure here reaches the caller instead of
        ' showing a message box.
        CmdDel.ExecuteNonQuery()

        ' Example: DDNCalcul in 1950 runs the loop through 2050, where CalculAge gives 99, so
        ' TableFacteur needs at least 100 rows.
        Dim DateFinCalcul As Integer = Info.DDNCalcul.Year + 100
        ' This has to run before CalculMinMax, which reads InfoCert and CIQ from this structure.
        Calcul.initialise(Info)
        ' Monthly mode gives 12, which scales the penalty-free amount to a full year and lets a
        ' payment fall in every month.
        Dim MaxBoucle As Integer = IIf(Info.Frequence = FrequenceID.Mensuelle, 12, 1)

        Try
            'Boucle sur les années
            For Annee As Integer = Info.Emission.Year To DateFinCalcul
                ' January 1 of the year is the base for the day loop and the valuation date for
                ' Minimum/Maximum.
                Dim DateCalcul As Date = DateSerial(Annee, 1, 1)
                Dim RenouvellementAdd As Decimal
                Dim Retrait1erJUL As Boolean

                'Remise à 0 et Calcul de l'âge et des valeurs Min/Matu
                Dim ResTemp As ResulatCalcul
                ' Before the payment year only age and balance are kept and nothing is paid;
                ' CalculMinMax is valued at the emission date because DateCalcul may precede it.
                If Info.DateVers.Year > Annee Then
                    ResTemp = CalculMinMax(Info, Calcul, Info.Emission)
                    Calcul.Age = ResTemp.Age
                    Calcul.Solde = ResTemp.Solde
                    Calcul.Minimum = 0
                    Calcul.Maximum = 0
                    Calcul.Versement = 0
                    Calcul.SansPenalite = 0
                    ' Retrait1erJUL marks years whose Minimum/Maximum are not set, so the
                    ' min/max-only exit below skips them.
                    Retrait1erJUL = True
                ElseIf Info.DateVers.Year = Annee And Info.DateVers.Year = Info.Emission.Year Then
                    ResTemp = CalculMinMax(Info, Calcul, Info.Emission)
                    Calcul.Age = ResTemp.Age
                    Calcul.Solde = ResTemp.Solde
                    Calcul.Minimum = 0
                    Calcul.Maximum = 0
                    Calcul.Versement = Info.Rente
                    Calcul.SansPenalite = 0
                    If Not AvecPenaliteRachat Then Calcul.SansPenalite = Calcul.Versement * MaxBoucle
                    Retrait1erJUL = True
                Else
                    ' Every later year is valued from the deposits as they stand on December 31 of
                    ' the previous year.
                    ResTemp = CalculMinMax(Info, Calcul, DateCalcul)
                    Calcul.Minimum = ResTemp.Minimum
                    Calcul.Maximum = ResTemp.Maximum
                    Calcul.Solde = ResTemp.Solde
                    Calcul.Age = ResTemp.Age
                    Calcul.SansPenalite = ResTemp.SansPenalite
                    '---------------------------------------------
                    Select Case Info.TypeVers
                        Case TypeVersID.Minimum
                            Calcul.Versement = Calcul.Minimum
                        Case TypeVersID.Maximum
                            Calcul.Versement = Calcul.Maximum
                        Case Else
                            ' Example: Rente 1000, Index True, PourcIndex 0.02 and IDChiffre 2
                            ' give 1000 × 1.02² = 1040.40; with Index False the factor is 1.
                            Calcul.Versement = Math.Round(CDec(Info.Rente * ((1 + CDec(IIf(Info.Index, Info.PourcIndex, 0))) ^ IDChiffre)), 2)
                            If Info.TypeProduit = TypeProduitID.FRV Then
                                If Calcul.Versement < Calcul.Minimum Then
                                    Calcul.Versement = Calcul.Minimum
                                    ' Switching TypeVers sends every later year of this run
                                    ' through the Minimum case, so the payment follows the minimum
                                    ' and indexing stops.
                                    Info.TypeVers = TypeVersID.Minimum
                                End If
                                If Calcul.Versement > Calcul.Maximum Then
                                    ' Only FRV is capped here. For BRIMETRO, CalculMinMax leaves
                                    ' Maximum at zero.
                                    Calcul.Versement = Calcul.Maximum
                                End If
                            ElseIf Info.TypeProduit = TypeProduitID.BRIMETRO Then
                                ' BRIMETRO gets only the Minimum floor.
                                If Calcul.Versement < Calcul.Minimum Then
                                    Calcul.Versement = Calcul.Minimum
                                    Info.TypeVers = TypeVersID.Minimum
                                End If
                            End If
                            IDChiffre = IDChiffre + 1
                    End Select
                    'Calcule de la valeur sans pénalité
                    ' Without the penalty every payment of the year is penalty-free: twelve in
                    ' monthly mode.
                    If Not AvecPenaliteRachat Then
                        Calcul.SansPenalite = Calcul.Versement * MaxBoucle
                    End If
                    Retrait1erJUL = False
                End If

                '--------------------------------------------
                'Si calcul des primes Minimum et Maximum SEULEMENT, on sort de la boucle
                If CalculPrimeMinMaxSeul And Not Retrait1erJUL Then
                    Rachat.Minimum = Calcul.Minimum
                    Rachat.Maximum = Calcul.Maximum
                    Exit Function
                End If

                '--------------------------------------------
                Dim BoucleMois_Du As Integer
                Dim BoucleMois_Au As Integer

                'Si Date de versement plus grand que l'année actuelle on ajoute la différence entre la date d'entrée en vigueur et le 31 du mois pour la première année
                If Annee = Info.Emission.Year Then
                    ' Example: emission on March 15, 2020 gives 74 days from January 1, plus 1 =
                    ' 75, and DateSerial(2020, 1, 75) rolls over to March 15.
                    BoucleMois_Du = DateDiff(DateInterval.Day, DateCalcul, Info.Emission) + 1
                Else
                    BoucleMois_Du = 1
                End If

                ' This is 365, or 366 in a leap year, so the day index reaches December 31.
                BoucleMois_Au = DateDiff(DateInterval.Day, DateCalcul, DateSerial(DateCalcul.Year, 12, 31)) + 1

                'Variables de gestion du rachat
                Dim DateTemp As Date
                ' The penalty-free allowance is declared per year, so in monthly mode the
                ' successive payments of the year share and use it up.
                Dim MontantVers As Decimal = Calcul.SansPenalite
                Dim DepotAcco As Decimal
                Dim MontantInte1Jul As Decimal

                '1. Soustraire les retraits égaux au montant de la prime
                '- Boucle sur les jours
                ' The days are walked in a year without payment too (before the payment start), so
                ' that deposits renew and count down their term.
                If Calcul.Versement > 0 Or Calcul.InfoCert.Rows.Count > 0 Then
                    ' DateSerial with a day count over the month's length rolls into later months,
                    ' so Jour is a day-of-year index.
                    For Jour As Integer = BoucleMois_Du To BoucleMois_Au
                        DateTemp = DateSerial(Annee, 1, Jour)
                        '2. Remplacer le montant du dépôt par le Rac + Tx
                        If DateTemp = DateSerial(DateTemp.Year, Info.Emission.Month, Info.Emission.Day) Then
                            For Ligne As Integer = 0 To Calcul.InfoCert.Rows.Count - 1
                                Dim RowT As DataRow = Calcul.InfoCert.Rows(Ligne)
                                If DateTemp = CDate(RowT.Item("Renouvellement")) Then
                                    ' Example: Montant 10000, Taux 0.03, Duree 3 give 10927.27
                                    ' rounded. Montant is truncated to 10927, and the 0.27 goes to
                                    ' CIQ, because the column holds whole units.
                                    RenouvellementAdd = Math.Round(CDec(RowT.Item("Montant")) * ((1 + CDec(RowT.Item("Taux"))) ^ CInt(RowT.Item("Duree"))), 2)
                                    RowT.Item("Montant") = Math.Truncate(CDec(RowT.Item("Montant")) * ((1 + CDec(RowT.Item("Taux"))) ^ CInt(RowT.Item("Duree"))))
                                    'On ajoute le renouvellement à la CIQ
                                    Calcul.CIQ = (Calcul.CIQ + RenouvellementAdd - CDec(RowT.Item("Montant")))
                                    '2. Ajouter l'année du rac + tx à la duree
                                    'On renouvelle la date de dépot et on ajoute la duree du dépot existant
                                    RowT.Item("Emission") = RowT.Item("Renouvellement")
                                    ' The next renewal is one term later, and the remaining term
                                    ' is reset to the full term.
                                    RowT.Item("Renouvellement") = DateSerial(CDate(RowT.Item("Emission")).Year + CInt(RowT.Item("Duree")), CDate(RowT.Item("Emission")).Month, CDate(RowT.Item("Emission")).Day)
                                    RowT.Item("DureeRestante") = RowT.Item("Duree")
                                End If
                                ' On the renewal day Emission now equals DateTemp, so there is no
                                ' decrement. Example: a 3-year deposit from 2020 goes to 2 in
                                ' 2021, 1 in 2022, and back to 3 when it renews in 2023.
                                If Not DateTemp = CDate(RowT.Item("Emission")) And DateTemp = DateSerial(DateTemp.Year, CDate(RowT.Item("Emission")).Month, CDate(RowT.Item("Emission")).Day) Then
                                    RowT.Item("DureeRestante") = CInt(RowT.Item("DureeRestante")) - 1
                                End If
                            Next
                        End If

                        'On vérifie si le jour correspond au jour du 1er juillet et si la fréquence du versement correspond à la sélection
                        If Calcul.Versement > 0 And DateTemp.Day = Info.DateVers.Day And CBool(IIf(MaxBoucle = 1, DateTemp.Month = Info.DateVers.Month, True)) Then
                            'Obtenir les versements annuels à demander
                            Dim Versement As Decimal = Calcul.Versement
                            DepotAcco = 0
                            Dim AjoutSolde As Long = 0
                            MontantInte1Jul = 0
                            Dim RetraitSolde As Long = 0

                            Dim TriDepot As String
                            ' When the payment exceeds the penalty-free allowance, deposits with
                            ' the fewest remaining years come first, since the penalty is
                            ' PourcPenalite × DureeRestante. Otherwise the lowest rate is drawn
                            ' first.
                            If Versement > MontantVers Then
                                TriDepot = "DureeRestante, Taux, Montant"
                            Else
                                TriDepot = "Taux, Montant"
                            End If

                            Dim CertIns As DataRow()
                            ' Select returns the table's own rows, so writing Montant through
                            ' CertIns updates InfoCert.
                            CertIns = Calcul.InfoCert.Select(ChoixDepot, TriDepot)
                            If CertIns.Count = 0 Then
                                DepotsEpuises = True
                            End If

                            ' Cash already held in CIQ counts toward the draw on the first
                            ' deposit.
                            Dim CIQDebut As Decimal = Calcul.CIQ
                            Dim TotalInte1Jul As Decimal = 0

                            Dim Depot As Long
                            Dim DureeRestante As Integer
                            Dim DateEmission As Date
                            Dim TauxInte As Decimal
                            Dim NoCert As Integer

                            'Pour chaque dépôt
                            For ic As Integer = 0 To IIf(DepotsEpuises, 1, CertIns.Count - 1)
                                'Choisir l'enveloppe à piger
                                If DepotsEpuises Then
                                    Depot = 0
                                    TauxInte = 0
                                Else
                                    Dim RowT As DataRow = CertIns(ic)
                                    Depot = CLng(RowT.Item("Montant"))
                                    DureeRestante = RowT.Item("DureeRestante")
                                    DateEmission = CDate(RowT.Item("Emission"))
                                    TauxInte = CDec(RowT.Item("Taux"))
                                    NoCert = RowT.Item("NoCert")
                                End If

                                ' With allowance left, a penalty-free part covering the smaller of
                                ' the payment and the allowance is drawn first, and any rest is
                                ' drawn with penalty; otherwise everything carries the penalty.
                                If MontantVers > 0 Then
                                    'Tronquer le montant du dépot sans penalité
                                    AjoutSolde = Math.Max(0, CLng(((Math.Truncate((Math.Min(Versement, MontantVers) - CIQDebut) / CalculTaux(TauxInte, DateEmission, DateTemp)) + 1))))
                                    'Si il reste moins de 500 dollars à tronquer, on termine avec cette enveloppe
                                    If Depot - AjoutSolde < 500 Then
                                        AjoutSolde = Depot
                                        DepotAcco = CalculValeurAcc(Depot, TauxInte, DateEmission, DateTemp)
                                        Versement = Math.Max(0, Versement - DepotAcco - CIQDebut)
                                        MontantVers = Math.Max(0, MontantVers - DepotAcco - CIQDebut)
                                    Else
                                        DepotAcco = CalculValeurAcc(AjoutSolde, TauxInte, DateEmission, DateTemp)
                                        Versement = Math.Max(0, Versement - DepotAcco - CIQDebut)
                                        MontantVers = Math.Max(0, MontantVers - DepotAcco - CIQDebut)

                                        If Versement > 0 Then
                                            'Tronquer le montant du dépot avec penalité
                                            RetraitSolde = Math.Max(0, CLng(((Math.Truncate((Versement) / (CalculTaux(TauxInte, DateEmission, DateTemp) - (Info.PourcPenalite * DureeRestante))) + 1))))
                                            'Si il reste moins de 500 dollars à tronquer, on termine avec cette enveloppe
                                            If Depot - AjoutSolde - RetraitSolde < 500 Then
                                                ' Here the principal drawn penalty-free and with
                                                ' penalty together take the whole deposit.
                                                RetraitSolde = Depot - AjoutSolde
                                            Else
                                                RetraitSolde = Math.Min(Depot - AjoutSolde, RetraitSolde)
                                            End If
                                            '--Trouver le pourcentage de penalite
                                            Dim Penalite As Decimal = Math.Round(Math.Max(RetraitSolde * Info.PourcPenalite * DureeRestante, 0), 2)
                                            MontantInte1Jul = CalculValeurAcc(RetraitSolde, TauxInte, DateEmission, DateTemp) - Penalite
                                            Versement = Math.Max(0, Versement - MontantInte1Jul)
                                        End If
                                    End If

                                Else
                                    DepotAcco = 0
                                    AjoutSolde = 0
                                    'Tronquer le montant du dépot avec penalité
                                    RetraitSolde = Math.Max(0, CLng(((Math.Truncate((Versement - CIQDebut) / (CalculTaux(TauxInte, DateEmission, DateTemp) - (Info.PourcPenalite * DureeRestante))) + 1))))
                                    'Si il reste moins de 500 dollars à tronquer, on termine avec cette enveloppe
                                    If Depot - RetraitSolde < 500 Then
                                        RetraitSolde = Depot
                                    Else
                                        RetraitSolde = Math.Min(Depot, RetraitSolde)
                                    End If
                                    '--Trouver le pourcentage de penalite
                                    Dim Penalite As Decimal = Math.Round(Math.Max(RetraitSolde * Info.PourcPenalite * DureeRestante, 0), 2)
                                    MontantInte1Jul = CalculValeurAcc(RetraitSolde, TauxInte, DateEmission, DateTemp) - Penalite
                                    Versement = Math.Max(0, Versement - MontantInte1Jul - CIQDebut)
                                End If

                                'Écrire le nouveau montant dans la Table InfoCert
                                Depot = Math.Max(0, Depot - RetraitSolde - AjoutSolde)
                                ' The starting CIQ offsets only the first deposit drawn.
                                CIQDebut = 0
                                ' Net cash from every deposit drawn on this payment day.
                                TotalInte1Jul = TotalInte1Jul + MontantInte1Jul + DepotAcco
                                If Not DepotsEpuises Then
                                    CertIns(ic).Item("Montant") = Depot
                                End If

                                '--Vérifier s'il reste un versement à combler, sinon on sort de la boucle
                                If Versement = 0 Then Exit For
                            Next

                            CIQDebut = Calcul.CIQ
                            ' Any surplus is carried in CIQ for later payments. Example: CIQ 0,
                            ' cash drawn 1000.65 and payment 1000 leave CIQ at 0.65.
                            Calcul.CIQ = (Calcul.CIQ + TotalInte1Jul) - Calcul.Versement

                            ' Deposits drawn down to zero leave InfoCert here, so the next Select
                            ' and the stop test see only live deposits.
                            Calcul = UpdateInfoCert(Calcul, False)

                            'ARRET
                            If Calcul.InfoCert.Rows.Count = 0 And Calcul.CIQ <= 0 Then
                                ' The final row records what could actually be paid. Example: CIQ
                                ' 200 plus 300 drawn against a payment of 1000 saves 500.
                                SaveChiffre(DateCalcul.Year, Calcul.Age, Calcul.Solde, Math.Min(CIQDebut + TotalInte1Jul, Calcul.Versement), Calcul.Minimum, Calcul.Maximum, Info.Frequence)
                                Exit Function
                            End If

                        End If
                    Next
                End If
                ' Written for every year reached, including years with no payment, where Versement
                ' is 0.
                SaveChiffre(DateCalcul.Year, Calcul.Age, Calcul.Solde, Calcul.Versement, Calcul.Minimum, Calcul.Maximum, Info.Frequence)
            Next
        Catch ex As Exception
            MsgBox("Une erreur est survenue durant les calculs, veuillez contacter le siège social (ERR101).", MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' Compounds over whole 365-day years and adds simple interest for the leftover days, rounded
    ''' to cents. Example: 1000 at 0.05 over 400 days gives 1000 × 1.05 × (1 + 0.05 × 35 / 365) =
    ''' 1055.03. A negative span counts as 0 days and returns Montant.
    ''' </summary>
    Private Function CalculValeurAcc(ByVal Montant As Long, ByVal Taux As Decimal, ByVal DateEmission As Date, ByVal DateRachat As Date, Optional ByVal TypeInteret As Boolean = False) As Decimal
        If TypeInteret Then
            ' With TypeInteret, only the days since this year's anniversary are counted.
            DateEmission = DateSerial(DateRachat.Year, DateEmission.Month, DateEmission.Day)
        End If
        Dim DiffJour As Integer = Math.Max(0, DateDiff(DateInterval.Day, DateEmission, DateRachat))
        ' Int floors the years. Example: 729 days give 1 year and 364 days.
        Dim Annees As Integer = Math.Round(Int(DiffJour / 365))
        Dim Jours As Integer = DiffJour - (Annees * 365)
        Return Math.Round(CDec(Montant * ((1 + Taux) ^ Annees) * (1 + ((Taux * Jours) / 365))), 2)
    End Function

    ''' <summary>
    ''' Gives the same growth factor as CalculValeurAcc, unrounded, so Rachat can divide by it to
    ''' find the principal behind a target amount.
    ''' </summary>
    Private Function CalculTaux(ByVal Taux As Decimal, ByVal DateEmission As Date, ByVal DateRachat As Date, Optional ByVal TypeInteret As Boolean = False) As Decimal
        If TypeInteret Then
            DateEmission = DateSerial(DateRachat.Year, DateEmission.Month, DateEmission.Day)
        End If
        Dim DiffJour As Integer = Math.Max(0, DateDiff(DateInterval.Day, DateEmission, DateRachat))
        Dim Annees As Integer = Math.Round(Int(DiffJour / 365))
        Dim Jours As Integer = DiffJour - (Annees * 365)
        Return ((1 + Taux) ^ Annees) * (1 + ((Taux * Jours) / 365))
    End Function

    ''' <summary>
    ''' The balance is CIQ plus every deposit valued the day before DateCalcul. Minimum and Maximum
    ''' are that balance × the age factor, divided by 12 in monthly mode; for example, 100000 × 0.05
    ''' / 12 gives 416.67. SansPenalite stays an annual amount. On an error the structure comes back
    ''' with zeros.
    ''' </summary>
    Private Function CalculMinMax(ByVal Info As Donnees, ByVal InfoCalcul As Calcul, ByVal DateCalcul As Date, Optional ByVal Mettre0 As Boolean = False) As ResulatCalcul
        Try
            Dim Resultat As ResulatCalcul
            Dim CIQ As Decimal = InfoCalcul.CIQ

            Dim Facteur As Integer = IIf(Info.Frequence = FrequenceID.Mensuelle, 12, 1)
            ' Example: DDN in 1960 and DateCalcul of January 1, 2025 give 64.
            Dim Age As Integer = CalculAge(Info.DDNCalcul, DateCalcul)   'Muni de la DDN
            Resultat.Age = Age
            ' Valuing the day before January 1 gives the balance as at December 31.
            DateCalcul = DateAdd(DateInterval.Day, -1, DateCalcul)
            With InfoCalcul.InfoCert
                For iRow As Integer = 0 To .Rows.Count - 1
                    CIQ = CIQ + CalculValeurAcc(CLng(.Rows(iRow).Item("Montant")), CDec(.Rows(iRow).Item("Taux")), CDate(.Rows(iRow).Item("Emission")), DateCalcul)
                Next
            End With
            Resultat.Solde = CIQ

            ' Rows are taken by position, which matches the age only through the ORDER BY in
            ' LoadTableFacteur.
            Dim FacteurMin As Decimal = CDec(TableFacteur.Rows(Age).Item("FacteurMin").ToString)
            Dim FacteurMax As Decimal = CDec(TableFacteur.Rows(Age).Item("FacteurMax").ToString)
            Dim ValeurMin As Decimal = Math.Round((CIQ * FacteurMin) / Facteur, 2)
            Dim ValeurMax As Decimal
            If Info.TypeProduit = TypeProduitID.BRIMETRO Then
                ValeurMax = 0
            Else
                ValeurMax = Math.Round((CIQ * FacteurMax) / Facteur, 2)
            End If


            'Valeur rachetable sans pénalité
            Dim SansPenalite As Decimal = Math.Round(CIQ * Info.PourcSansPenalite, 2)

            Resultat.Minimum = ValeurMin
            Resultat.Maximum = ValeurMax
            Resultat.SansPenalite = SansPenalite
            CalculMinMax = Resultat


        Catch ex As Exception
            MsgBox("Une erreur est survenue durant les calculs, veuillez contacter le siège social (ERR102).", MsgBoxStyle.Critical)
        End Try
    End Function

    Public Sub LoadTableFacteur()
        Try
            Dim DataSet As New DataSet
            ' FacteurMax_6 is read under the name FacteurMax, which CalculMinMax expects.
            Dim sql As String = "SELECT Age, FacteurMin, FacteurMax_6 AS FacteurMax FROM Facteur ORDER BY Age"
            Dim dataAdapter As New SqlCeDataAdapter(sql, connection)
            dataAdapter.Fill(DataSet, "TableFacteur")
            ' If Fill fails, TableFacteur keeps its earlier value.
            TableFacteur = DataSet.Tables("TableFacteur")
        Catch ex As Exception
            MsgBox("Une erreur est survenue durant les calculs, veuillez contacter le siège social (ERR103).", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Month and day are ignored: any date in 2025 for a 1960 birth gives 64.
    ''' </summary>
    Private Function CalculAge(ByVal DDN As Date, ByVal DateFin As Date) As Integer
        Return (DateFin.Year - DDN.Year) - 1
    End Function

    ''' <summary>
    ''' Each rate r grosses up the part above Minimum: (V − M·r)/(1 − r). Example: Versement 1000,
    ''' Minimum 500, Mode 1 give 1132.91, 1175.68 and a third tier; 1175.68 ≤ 5000 picks the 0.21
    ''' tier.
    ''' </summary>
    Private Function CalculVersement(ByVal Versement As Decimal, ByVal Minimum As Decimal, ByVal Mode As Integer, ByVal Brute_a_net As Boolean) As Decimal
        'Table de tarifs
        Dim Tarification(0 To 2) As Decimal
        Tarification(0) = Math.Round(CDec((Versement - (Minimum * 0.21)) / (1 - 0.21)), 2)
        Tarification(1) = Math.Round(CDec((Versement - (Minimum * 0.26)) / (1 - 0.26)), 2)
        Tarification(2) = Math.Round(CDec((Versement - (Minimum * 0.31)) / (1 - 0.31)), 2)
        Dim Tarif As Decimal
        ' The 5000 and 15000 thresholds apply to the amount times Mode.
        If (Tarification(1) * Mode) <= 5000 Then
            Tarif = Tarification(0)
        End If
        If (Tarification(2) * Mode) > 5000 And (Tarification(2) * Mode) <= 15000 Then
            Tarif = Tarification(1)
        End If
        If (Tarification(2) * Mode) > 15000 Then
            Tarif = Tarification(2)
        End If
        Return Tarif
    End Function

    ''' <summary>
    ''' Zero-amount deposits are first flagged, then deleted by position. After a deletion,
    ''' AcceptChanges shifts later rows down, so ifc stays put. Example: flags F, T, T delete row 1
    ''' twice. With CIQ_Seul, nothing is deleted.
    ''' </summary>
    Private Function UpdateInfoCert(ByVal InfoCalcul As Calcul, ByVal CIQ_Seul As Boolean) As Calcul
        Try
            ' Five flags match initialise, which adds at most five rows: slots 1 to 5, or slot 6
            ' alone.
            Dim MontantNUL(4) As Boolean
            Dim ic As Integer = 0

            Dim RowT As DataRow
            For Each RowT In InfoCalcul.InfoCert.Rows
                If CLng(RowT.Item("Montant")) = 0 And Not CIQ_Seul Then
                    MontantNUL(ic) = True
                Else
                    MontantNUL(ic) = False
                End If
                ic = ic + 1
            Next

            Dim ifc As Integer = 0
            For i As Integer = 0 To ic - 1
                If MontantNUL(i) Then
                    InfoCalcul.InfoCert.Rows(ifc).Delete()
                    InfoCalcul.InfoCert.AcceptChanges()
                Else
                    ifc = ifc + 1
                End If
            Next

        Catch ex As Exception
            MsgBox("Une erreur est survenue durant les calculs, veuillez contacter le siège social (ERR104).", MsgBoxStyle.Critical)
        End Try
        ' InfoCert is a reference, so the row deletions are already in the caller's table; the
        ' returned copy carries the other fields.
        Return InfoCalcul
    End Function

    'Déclaration d'une structure pour calculer le rachat
    Private Structure Calcul

        ''' <summary>
        ''' One row per deposit, with Montant in whole units (Int32) and Taux as Single.
        ''' </summary>
        Public InfoCert As DataTable
        Public Versement As Decimal
        Public Minimum As Decimal
        Public Maximum As Decimal
        Public SansPenalite As Decimal
        ''' <summary>
        ''' Cash held outside the deposits, carried from one payment to the next.
        ''' </summary>
        Public CIQ As Decimal
        ''' <summary>
        ''' CIQ plus every deposit valued at the start of the year.
        ''' </summary>
        Public Solde As Decimal
        Public Age As Integer

        ''' <summary>
        ''' Deletes the saved deposits, builds InfoCert from the checked slots with nonzero amounts,
        ''' saves each deposit, and zeros every amount. A slot number is the term in years, except
        ''' slot 6, which is a one-year term.
        ''' </summary>
        Public Sub initialise(ByVal InfoDonnee As Donnees)

            'Suppression des dépots de la base de données
            Dim CmdDel As New SqlCeCommand("DELETE FROM InfoDepots", connection)
            CmdDel.ExecuteNonQuery()

            'Déclarer et remplir la table InfoCert
            'Déclaration de la Table principale et des Colonnes
            Dim DataTable As New DataTable("InfoCert")
            'Déclarer NoCert
            Dim NoCertCol As New DataColumn("NoCert")
            NoCertCol.DataType = System.Type.GetType("System.Int32")
            DataTable.Columns.Add(NoCertCol)
            'Déclarer Emission
            Dim EmissionCol As New DataColumn("Emission")
            EmissionCol.DataType = System.Type.GetType("System.DateTime")
            DataTable.Columns.Add(EmissionCol)
            'Déclarer Renouvellement
            Dim RenouvellementCol As New DataColumn("Renouvellement")
            RenouvellementCol.DataType = System.Type.GetType("System.DateTime")
            DataTable.Columns.Add(RenouvellementCol)
            'Déclarer Duree
            Dim DuréeCol As New DataColumn("Duree")
            DuréeCol.DataType = System.Type.GetType("System.Int32")
            DataTable.Columns.Add(DuréeCol)
            'Déclarer Taux
            Dim TauxCol As New DataColumn("Taux")
            TauxCol.DataType = System.Type.GetType("System.Single")
            DataTable.Columns.Add(TauxCol)
            'Déclarer Montant
            Dim MontantCol As New DataColumn("Montant")
            MontantCol.DataType = System.Type.GetType("System.Int32")
            DataTable.Columns.Add(MontantCol)
            'Déclarer IntCompose
            Dim IntComposeCol As New DataColumn("IntCompose")
            IntComposeCol.DataType = System.Type.GetType("System.Boolean")
            DataTable.Columns.Add(IntComposeCol)
            'Déclarer DureeRestante
            Dim DureeResteCol As New DataColumn("DureeRestante")
            DureeResteCol.DataType = System.Type.GetType("System.Int32")
            DataTable.Columns.Add(DureeResteCol)

            'Insérer les données dans la Table
            Dim iDepot As Integer = 1
            ' Choosing slot 6 excludes the other slots and turns the penalty off for this run.
            Dim MaxBoucle As Integer = IIf(InfoDonnee.Depot_Cond(6) = True, 6, 1)
            ' This MaxBoucle is the first slot examined, not a payment count.
            AvecPenaliteRachat = Not InfoDonnee.Depot_Cond(6)
            For iCert As Integer = MaxBoucle To 6
                If InfoDonnee.Depot_Cond(iCert) = True And Not InfoDonnee.Depot_Mont(iCert) = 0 Then
                    Dim newRow As DataRow
                    newRow = DataTable.NewRow
                    ' NoCert numbers the created deposits 1, 2, 3 in slot order, skipping
                    ' unchecked slots.
                    newRow.Item("NoCert") = iDepot
                    newRow.Item("Duree") = IIf(iCert = 6, 1, iCert)
                    newRow.Item("Emission") = InfoDonnee.Emission
                    newRow.Item("Renouvellement") = DateSerial(InfoDonnee.Emission.Year + IIf(iCert = 6, 1, iCert), InfoDonnee.Emission.Month, InfoDonnee.Emission.Day)
                    newRow.Item("Montant") = InfoDonnee.Depot_Mont(iCert)
                    newRow.Item("Taux") = InfoDonnee.Depot_Int(iCert)
                    newRow.Item("IntCompose") = False
                    newRow.Item("DureeRestante") = IIf(iCert = 6, 1, iCert)
                    DataTable.Rows.Add(newRow)

                    ' The saved Duree is the slot number, so slot 6 is stored as 6 here while the
                    ' table holds 1.
                    SaveDepot(iDepot, iCert, InfoDonnee.Depot_Mont(iCert), InfoDonnee.Depot_Int(iCert))

                    iDepot = iDepot + 1
                End If
            Next

            InfoCert = DataTable
            Versement = 0
            Minimum = 0
            Maximum = 0
            SansPenalite = 0
            CIQ = 0
            Solde = 0
            Age = 0

        End Sub
    End Structure
    ''' <summary>
    ''' Values CalculMinMax returns for one valuation date, all zero when it fails.
    ''' </summary>
    Public Structure ResulatCalcul
        Public Minimum As Decimal
        Public Maximum As Decimal
        Public SansPenalite As Decimal
        Public Solde As Decimal
        Public Age As Integer
    End Structure

    ''' <summary>
    ''' Amounts are narrowed to Single. Each goes to either the annual or the monthly column with 0
    ''' in the other, and any Mode other than Annuelle fills the monthly ones.
    ''' </summary>
    Private Sub SaveChiffre(ByVal Annee As Integer, ByVal Age As Integer, ByVal Solde As Single, ByVal Versement As Single, ByVal Minimum As Single, ByVal Maximum As Single, ByVal Mode As FrequenceID)
        'Création de la requête et des paramètres
        Dim cmdInsert As New SqlCeCommand("INSERT INTO DonneesIllust (Annee, Age, Solde, VersAn, VersMs, MinAn, MinMs, MaxAn, MaxMs) VALUES (@Annee, @Age, @Solde, @VersAn, @VersMs, @MinAn, @MinMs, @MaxAn, @MaxMs)", connection)
        Dim param As SqlCeParameter

        param = New SqlCeParameter("@Annee", Annee)
        cmdInsert.Parameters.Add(param)

        param = New SqlCeParameter("@Age", Age)
        cmdInsert.Parameters.Add(param)

        param = New SqlCeParameter("@Solde", Solde)
        cmdInsert.Parameters.Add(param)

        param = New SqlCeParameter("@VersAn", IIf(Mode = FrequenceID.Annuelle, Versement, 0))
        cmdInsert.Parameters.Add(param)

        param = New SqlCeParameter("@VersMs", IIf(Mode = FrequenceID.Annuelle, 0, Versement))
        cmdInsert.Parameters.Add(param)

        param = New SqlCeParameter("@MinAn", IIf(Mode = FrequenceID.Annuelle, Minimum, 0))
        cmdInsert.Parameters.Add(param)

        param = New SqlCeParameter("@MinMs", IIf(Mode = FrequenceID.Annuelle, 0, Minimum))
        cmdInsert.Parameters.Add(param)

        param = New SqlCeParameter("@MaxAn", IIf(Mode = FrequenceID.Annuelle, Maximum, 0))
        cmdInsert.Parameters.Add(param)

        param = New SqlCeParameter("@MaxMs", IIf(Mode = FrequenceID.Annuelle, 0, Maximum))
        cmdInsert.Parameters.Add(param)
        'Exécution de la requête
        cmdInsert.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Records one deposit as entered, with Duree holding its slot number.
    ''' </summary>
    Private Sub SaveDepot(ByVal DepotID As Integer, ByVal Duree As Integer, ByVal Montant As Long, ByVal Taux As Single)
        'Création de la requête et des paramètres
        Dim cmdInsert As New SqlCeCommand("INSERT INTO InfoDepots (DepotID, Duree, Montant, Taux) VALUES (@DepotID, @Duree, @Montant, @Taux)", connection)
        Dim param As SqlCeParameter

        param = New SqlCeParameter("@DepotID", DepotID)
        cmdInsert.Parameters.Add(param)

        param = New SqlCeParameter("@Duree", Duree)
        cmdInsert.Parameters.Add(param)

        param = New SqlCeParameter("@Montant", Montant)
        cmdInsert.Parameters.Add(param)

        param = New SqlCeParameter("@Taux", Taux)
        cmdInsert.Parameters.Add(param)

        'Exécution de la requête
        cmdInsert.ExecuteNonQuery()
    End Sub

End Module
