' Loads a rate record from an XML file in the executable's folder into a Hashtable of
' ComponentInfo. The constructor calls refreshConfig, which passes the local path to
' readComponentConfig. readComponentConfig reads eighteen LigneN children of the taux element and
' sends each text, with its line number, to Convertir. Convertir cuts the text into fixed-width
' codes and maps each through Recherche to a digit, a decimal separator or nothing. It joins the
' results into a date, a decimal or a scaled integer, chosen by line number, and any failure shows
' a message box and returns whatever table was built so far.
Imports System.Globalization
Imports System.Xml

Public Class ComponentManager
    Private mComponents As New Hashtable
    ''' <summary>
    ''' Set only after the first refreshConfig returns; since read errors are caught inside, it
    ''' becomes True even when the table is empty.
    ''' </summary>
    Private mIsReady As Boolean = False


    ReadOnly Property isReady() As Boolean
        Get
            Return mIsReady
        End Get
    End Property

    ''' <summary>
    ''' Returns the current table, which refreshConfig replaces with a new one rather than updating,
    ''' so callers holding an earlier reference keep the old data.
    ''' </summary>
    ReadOnly Property components() As Hashtable
        Get
            Return mComponents
        End Get
    End Property

    Public ReadOnly Property xmlConfFilename() As String
        Get
            Return My.Settings.xmlFilename
        End Get
    End Property

    Public ReadOnly Property localXmlConfFullFilename() As String
        Get
            ' The file name comes from application settings and is joined to the executable's
            ' startup folder.
            Return Application.StartupPath & "\" & My.Settings.xmlFilename
        End Get
    End Property



    Sub New()
        refreshConfig()
        mIsReady = True
    End Sub

    Public Sub refreshConfig()
        mComponents = readComponentConfig(localXmlConfFullFilename) ' lecture dans le cache local

    End Sub

    Public Function readComponentConfig(ByVal pConfigFile As String) As Hashtable

        Dim lTaux As New Hashtable
        Dim nodelist As XmlNodeList
        Dim xmlElement As XmlNode
        Dim vXDocument As New XmlDocument
        Dim vTaux As ComponentInfo

        ' lecture du fichier xml en local
        Try
            vXDocument.Load(pConfigFile)     ' on charge le contenu du fichier xml
            ' lecture de la liste des blocs taux
            nodelist = vXDocument.SelectNodes("/taux")
            ' The path /taux matches only a root element named taux, so this loop runs once or not
            ' at all; each LigneN number is also passed to Convertir to pick how that text is
            ' read.
            For Each xmlElement In nodelist
                vTaux = New ComponentInfo
                vTaux.DateDebut = Convertir(xmlElement.SelectSingleNode("Ligne1").InnerText, 1)
                vTaux.Taux1 = Convertir(xmlElement.SelectSingleNode("Ligne2").InnerText, 2)
                vTaux.Taux2 = Convertir(xmlElement.SelectSingleNode("Ligne3").InnerText, 3)
                vTaux.Taux3 = Convertir(xmlElement.SelectSingleNode("Ligne4").InnerText, 4)
                vTaux.Taux4 = Convertir(xmlElement.SelectSingleNode("Ligne5").InnerText, 5)
                vTaux.Taux5 = Convertir(xmlElement.SelectSingleNode("Ligne6").InnerText, 6)
                vTaux.Penalite = Convertir(xmlElement.SelectSingleNode("Ligne7").InnerText, 7)
                vTaux.SansPenalite = Convertir(xmlElement.SelectSingleNode("Ligne8").InnerText, 8)
                vTaux.BandeDebut = Convertir(xmlElement.SelectSingleNode("Ligne9").InnerText, 9)
                vTaux.Bande1 = Convertir(xmlElement.SelectSingleNode("Ligne10").InnerText, 10)
                vTaux.BoniBande1 = Convertir(xmlElement.SelectSingleNode("Ligne11").InnerText, 11)
                vTaux.Bande2 = Convertir(xmlElement.SelectSingleNode("Ligne12").InnerText, 12)
                vTaux.BoniBande2 = Convertir(xmlElement.SelectSingleNode("Ligne13").InnerText, 13)
                vTaux.Bande3 = Convertir(xmlElement.SelectSingleNode("Ligne14").InnerText, 14)
                vTaux.BoniBande3 = Convertir(xmlElement.SelectSingleNode("Ligne15").InnerText, 15)
                vTaux.Bande4 = Convertir(xmlElement.SelectSingleNode("Ligne16").InnerText, 16)
                vTaux.BoniBande4 = Convertir(xmlElement.SelectSingleNode("Ligne17").InnerText, 17)
                vTaux.BandeFin = Convertir(xmlElement.SelectSingleNode("Ligne18").InnerText, 18)
                ' The entry is always stored under key 1; a second entry would throw on the
                ' duplicate key and end in the message below.
                lTaux.Add(1, vTaux)
            Next xmlElement


        Catch ex As Exception
            ' A missing file or child node, text shorter than expected, or an unparsable number
            ' all land here; if the failure came before the Add, the caller gets an empty table.
            MsgBox("Une erreur est survenue, veuillez contacter le siège social (ERR301)", MsgBoxStyle.Critical)
        End Try
        Return lTaux
    End Function

    Private Function Convertir(ByVal Valeur As String, ByVal Ligne As Integer) As Object

        Dim i As Integer = 0    ' --- Déclaration d'un compteur
        Dim myReturn As Object = Nothing

        Dim lTable(11) As String
        Dim lIndice(11) As Integer

        Dim j As Integer = 0
        Dim lpos As Integer = 0
        'Init de la table 
        For i = 0 To 10 Step 2
            ' Even-indexed chunk widths are 3 for the date line and 2 otherwise, while odd-indexed
            ' chunks are always 3 wide.
            If Ligne = 1 Then lIndice(i) = 3 Else lIndice(i) = 2
        Next
        j = 1
        Do While j <= 11
            lIndice(j) = 3
            j += 2
        Loop

        Dim k As Integer

        lpos = 0
        ' The date line reads ten 3-character chunks, and the other lines read twelve chunks
        ' alternating 2 and 3 characters; both consume the first 30 characters, and shorter text
        ' makes Substring throw.
        k = IIf(Ligne = 1, 9, 11)
        For j = 0 To k
            lTable(j) = Recherche(Valeur.Substring(lpos, lIndice(j)))
            lpos += lIndice(j)
        Next
        Select Case Ligne - 1 ' pour toutes ces colonnes
            Case 0 ' --- Pour la colonne 0                
                ' Chunks 0 to 3 form the year, 5 and 6 the month, and 8 and 9 the day; chunks 4
                ' and 7 are not used.
                myReturn = DateSerial((lTable(0) & lTable(1) & lTable(2) & lTable(3)), (lTable(5) & lTable(6)), (lTable(8) & lTable(9)))


            Case 1, 2, 3, 4, 5, 10, 12, 14, 16
                ' Only odd chunks carry value characters; for example, if they map to 1,
                ' separator, 5 and three empties, the joined text 1.5 becomes 1.5.
                myReturn = CDec(lTable(1) & lTable(3) & lTable(5) & lTable(7) & lTable(9) & lTable(11))

            Case 6, 7
                ' The two penalty lines are divided by 100, so a joined 1.5 gives 0.015.
                myReturn = CDec(lTable(1) & lTable(3) & lTable(5) & lTable(7) & lTable(9) & lTable(11)) / 100

            Case 8, 9, 11, 13, 15, 17
                ' Band lines are scaled by 100000 and kept as Int64, so a joined 1.5 gives 150000.
                myReturn = Convert.ToInt64((100000 * CDec(lTable(1) & lTable(3) & lTable(5) & lTable(7) & lTable(9) & lTable(11))))

        End Select


        Convertir = myReturn
    End Function
    Private Function Recherche(ByVal Valeur As String) As String
        Dim rValeur As String = ""
        ' Table de recherche


        Select Case Valeur
            Case "37", "88", "40", "10", "02", "09", "16", "66", "83", "15"
                rValeur = ""
            Case "879", "702", "371", "557", "731", "055", "177", "640", "523", "331"
                ' The current culture's separator is used so that CDec, which parses with that
                ' same culture, reads the joined text as a decimal.
                rValeur = NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
            Case "864", "576", "231", "936", "602", "601", "587", "073", "483", "209"
                rValeur = "0"
            Case "404", "078", "123", "575", "915", "102", "833", "866", "032", "271"
                rValeur = "1"
            Case "128", "746", "800", "749", "376", "374", "653", "450", "298", "777"
                rValeur = "2"
            Case "661", "140", "781", "387", "061", "463", "155", "589", "349", "944"
                rValeur = "3"
            Case "469", "250", "937", "850", "168", "706", "882", "009", "489", "574"
                rValeur = "4"
            Case "446", "823", "636", "831", "608", "881", "674", "641", "006", "432"
                rValeur = "5"
            Case "701", "338", "758", "713", "442", "940", "708", "728", "546", "180"
                rValeur = "6"
            Case "917", "809", "763", "799", "857", "026", "370", "044", "649", "922"
                rValeur = "7"
            Case "529", "839", "532", "144", "542", "515", "696", "727", "993", "892"
                rValeur = "8"
            Case "740", "553", "621", "941", "588", "981", "887", "281", "502", "771"
                rValeur = "9"
            Case "030", "172", "654", "659", "510", "748", "414", "080", "619", "992"
                rValeur = ""
        End Select
        ' Codes found in no list also return the empty string, so they add nothing to the joined
        ' number.
        Return rValeur
    End Function

End Class
