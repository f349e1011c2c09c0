Imports System.Data.SqlServerCe
Imports System.Globalization

''' <summary>
''' Données de la cotation, listes de la base de données et mise en forme des montants.
''' </summary>
Module MenuManager

    ''' <summary>
    ''' Connexion ouverte sur la base de données du programme.
    ''' </summary>
    Public connection As SqlCeConnection = OuvrirConnexion()

    ''' <summary>
    ''' Copies des données et des taux lues par les rapports, remplies par MettreInfo.
    ''' </summary>
    Public InfoDonnees As Donnees
    Public InfoTaux As DonneesTaux

    Public ReadOnly CouleurDispo As Color = Color.White
    Public ReadOnly CouleurPasDispo As Color = SystemColors.Control

    Public Enum ControleID
        Sexe
        SexeConj
        Prov
        TypeProduit
        TypeVers
        Frequence
        AgeConj
        DDNConjoint = AgeConj
        Depot
        Certificat1 = Depot
        Rente
        DernierMontant = Rente
        Index
        Taux_Index
        FormatDecimal
        FormatGroupement
        FormatDate
        FormatDollar
    End Enum

    Public Enum SexeID
        Homme
        Femme
    End Enum

    Public Enum ProvID
        Quebec
        Ontario
    End Enum

    Public Enum TypeProduitID
        BRIMETRO
        FRV
    End Enum

    Public Enum TypeVersID
        Minimum
        Specifie
        Maximum
    End Enum

    Public Enum FrequenceID
        Mensuelle
        Annuelle
    End Enum

    ''' <summary>
    ''' Les données d'une cotation. Les dépôts 1 à 5 sont les termes de 1 à 5 ans, le 6 le dépôt variable.
    ''' </summary>
    Public Structure Donnees
        Public Nom As String
        Public Sexe As SexeID
        Public DDN As Date
        Public Prov As ProvID
        Public AgeConj As Boolean
        Public NomConj As String
        Public SexeConj As SexeID
        Public DDNConj As Date
        Public DDNCalcul As Date
        Public TypeProduit As TypeProduitID
        Public TypeVers As TypeVersID
        Public Emission As Date
        Public DateVers As Date
        Public Frequence As FrequenceID
        Public Index As Boolean
        Public PourcIndex As Decimal
        Public Rente As Decimal
        Public DepotTot As Long
        Public PourcPenalite As Decimal
        Public PourcSansPenalite As Decimal
        Public Depot_Cond As List(Of Boolean)
        Public Depot_Mont As List(Of Long)
        Public Depot_Int As List(Of Decimal)

        ''' <summary>
        ''' Valeurs d'une nouvelle cotation : client de 65 ans, émission aujourd'hui (le 1er du mois
        ''' suivant après le 28), versements mensuels minimums dès le mois suivant, aucun dépôt. Les
        ''' taux (pénalités et dépôt variable) sont gardés.
        ''' </summary>
        Public Sub Initialise()
            Nom = ""
            Sexe = SexeID.Homme
            DDN = DateSerial(Now.Year - 65, 1, 1)
            Prov = ProvID.Quebec
            AgeConj = False
            NomConj = ""
            SexeConj = SexeID.Femme
            DDNConj = DDN
            DDNCalcul = DDN
            TypeProduit = TypeProduitID.BRIMETRO
            TypeVers = TypeVersID.Minimum
            Emission = If(Now.Day > 28, DateSerial(Now.Year, Now.Month + 1, 1), Now.Date)
            DateVers = DateSerial(Emission.Year, Emission.Month + 1, 1)
            Frequence = FrequenceID.Mensuelle
            Index = False
            PourcIndex = 0.02D
            Rente = 0
            DepotTot = 0
            Depot_Cond = New List(Of Boolean)(New Boolean(6) {})
            Depot_Mont = New List(Of Long)(New Long(6) {})
            Dim tauxVariable As Decimal = If(Depot_Int Is Nothing, 0, Depot_Int(6))
            Depot_Int = New List(Of Decimal)(New Decimal(6) {})
            Depot_Int(6) = tauxVariable
        End Sub
    End Structure

    ''' <summary>
    ''' Les taux du fichier de taux : taux des termes de 1 à 5 ans, bandes de dépôt et leurs bonis.
    ''' </summary>
    Public Structure DonneesTaux
        Public DateDebut As Date
        Public Taux1 As Decimal
        Public Taux2 As Decimal
        Public Taux3 As Decimal
        Public Taux4 As Decimal
        Public Taux5 As Decimal
        Public TauxBande1 As Decimal
        Public TauxBande2 As Decimal
        Public TauxBande3 As Decimal
        Public TauxBande4 As Decimal
        Public BandeDebut As Long
        Public Bande1 As Long
        Public Bande2 As Long
        Public Bande3 As Long
        Public Bande4 As Long
        Public BandeFin As Long
    End Structure

    Public Structure ResultatPourMenu
        Public Minimum As Decimal
        Public Maximum As Decimal
    End Structure

    Private Function OuvrirConnexion() As SqlCeConnection
        Dim cnx As New SqlCeConnection(My.Settings.DB_Connexion)
        cnx.Open()
        Return cnx
    End Function

    ''' <summary>
    ''' Garde les copies des données et des taux que lisent les rapports.
    ''' </summary>
    Public Sub MettreInfo(ByVal Info As Donnees, ByVal Taux As DonneesTaux)
        InfoDonnees = Info
        InfoTaux = Taux
    End Sub

    ''' <summary>
    ''' La liste d'un contrôle (CodeID, Nom) dans l'ordre des CodeID ; Nombre plus grand que 0 n'en
    ''' garde que les premiers (2 : types de versement sans le Maximum).
    ''' </summary>
    Public Function LoadCbo(ByVal Quoi As ControleID, ByVal Nombre As Integer) As DataTable
        Dim cmd As New SqlCeCommand("SELECT CodeID, Nom FROM Liste WHERE Controle = @Controle ORDER BY CodeID", connection)
        cmd.Parameters.Add(New SqlCeParameter("@Controle", CInt(Quoi)))
        Dim table As DataTable = NouvelleListe()
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        While (Nombre <= 0 OrElse table.Rows.Count < Nombre) AndAlso reader.Read()
            table.Rows.Add(reader.GetInt32(0), reader.GetString(1))
        End While
        Return table
    End Function

    ''' <summary>
    ''' Une liste d'une ligne vide, pour un contrôle désactivé.
    ''' </summary>
    Public Function CboVide() As DataTable
        Dim table As DataTable = NouvelleListe()
        table.Rows.Add(0, "")
        Return table
    End Function

    Private Function NouvelleListe() As DataTable
        Dim table As New DataTable
        table.Columns.Add("CodeID", GetType(Integer))
        table.Columns.Add("Nom", GetType(String))
        Return table
    End Function

    ''' <summary>
    ''' Montant en texte : formaté en devise (ou en pourcentage) avec Decimales décimales, sinon le
    ''' nombre seul, sans groupement, pour la saisie.
    ''' </summary>
    Public Function FaireFormatTextBox(ByVal Valeur As Decimal, ByVal Formate As Boolean, ByVal Decimales As Integer, ByVal Pourcentage As Boolean) As String
        If Not Formate Then Return Valeur.ToString("F" & Decimales)
        Return Valeur.ToString(IIf(Pourcentage, "P", "C").ToString & Decimales)
    End Function

    ''' <summary>
    ''' Applique à la culture courante les formats choisis (symbole décimal, groupement, date et
    ''' devise), dont la valeur est dans la colonne Valeur de leur liste.
    ''' </summary>
    Public Sub MettreFormat(ByVal Info As Donnees)
        Dim culture As CultureInfo = CType(CultureInfo.InvariantCulture.Clone(), CultureInfo)
        With culture.NumberFormat
            .NumberDecimalSeparator = ValeurFormat(ControleID.FormatDecimal, My.Settings.InfoDecimal)
            .CurrencyDecimalSeparator = .NumberDecimalSeparator
            .PercentDecimalSeparator = .NumberDecimalSeparator
            .NumberGroupSeparator = ValeurFormat(ControleID.FormatGroupement, My.Settings.InfoGroupement)
            .CurrencyGroupSeparator = .NumberGroupSeparator
            .PercentGroupSeparator = .NumberGroupSeparator
            .CurrencySymbol = "$"
            .CurrencyPositivePattern = CInt(ValeurFormat(ControleID.FormatDollar, My.Settings.InfoDollar))
        End With
        culture.DateTimeFormat.ShortDatePattern = ValeurFormat(ControleID.FormatDate, My.Settings.InfoDate)
        Threading.Thread.CurrentThread.CurrentCulture = culture
    End Sub

    Private Function ValeurFormat(ByVal Quoi As ControleID, ByVal CodeID As Integer) As String
        Dim cmd As New SqlCeCommand("SELECT Valeur FROM Liste WHERE Controle = @Controle AND CodeID = @CodeID", connection)
        cmd.Parameters.Add(New SqlCeParameter("@Controle", CInt(Quoi)))
        cmd.Parameters.Add(New SqlCeParameter("@CodeID", CodeID))
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        reader.Read()
        Return reader.GetString(0)
    End Function

End Module
