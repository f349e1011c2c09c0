Imports System.Reflection
Imports CotationBRIMETRO
Imports CotationBRIMETRO.MenuManager

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The quote calculator's jobs, through frmMenu as My.Application builds it (its default form
''' instance), in the suite's layout, on the shipped database and rates, against the stand-in server.
''' </summary>
Public Class CotationTests
    Implements IDisposable

    ''' <summary>
    ''' Directory of the program's assembly. taux.xml, the Illustration folder and the generated
    ''' PDFs are all looked for here.
    ''' </summary>
    Private Shared ReadOnly Dossier As String = Path.GetDirectoryName(GetType(frmMenu).Assembly.Location)
    ''' <summary>
    ''' Two directories above the assembly is the suite's root. It holds both the project's source
    ''' tree (for the shipped taux.xml) and the stubs folder (for the server's taux.xml).
    ''' </summary>
    Private Shared ReadOnly Depot As String = Path.Combine(Dossier, "..", "..")
    ''' <summary>
    ''' A single shared settings instance that many tests modify. Reloading it in both the
    ''' constructor and Dispose keeps one test's values from leaking into the next.
    ''' </summary>
    Private ReadOnly Settings As Global.CotationBRIMETRO.My.MySettings = Global.CotationBRIMETRO.My.MySettings.Default
    ''' <summary>
    ''' Typed as Object so Dispose can reach each default form property by its name through
    ''' reflection.
    ''' </summary>
    Private ReadOnly Forms As Object = Global.CotationBRIMETRO.My.MyProject.Forms

    Public Sub New()
        ' Discards in-memory setting changes left by an earlier test before this one starts.
        Settings.Reload()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Assigning Nothing to a My.Forms default instance disposes it. The next access then
        ' builds a fresh form, so every test starts from a newly loaded menu and dialogs.
        For Each nom In {"frmChiffrier", "frmCourtier", "frmFormat", "frmAPropos", "frmMenu"}
            Forms.GetType().GetProperty(nom).SetValue(Forms, Nothing)
        Next
        Settings.Reload()
    End Sub

    ''' <summary>
    ''' Takes the default frmMenu instance and shows it. Its load logic (rate update, default quote)
    ''' runs on the first Show.
    ''' </summary>
    Private Shared Function Menu() As frmMenu
        Dim form As frmMenu = Global.CotationBRIMETRO.My.MyProject.Forms.frmMenu
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Reads a private instance field of a form by name. The tests use it for state the form keeps
    ''' only internally, such as InfoDonnees, InfoTaux and CompteurEnCours.
    ''' </summary>
    Private Shared Function Champ(cible As Object, nom As String) As Object
        Return cible.GetType().GetField(nom, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(cible)
    End Function

    ''' <summary>
    ''' Invokes a private instance method by name. Dater uses it to call an event handler directly.
    ''' </summary>
    Private Shared Sub Appel(cible As Object, methode As String, ParamArray args As Object())
        cible.GetType().GetMethod(methode, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cible, args)
    End Sub

    ''' <summary>
    ''' The form's current quote data. All the calculation asserts read from this object rather than
    ''' from the displayed text.
    ''' </summary>
    Private Shared Function Info(form As frmMenu) As Donnees
        Return CType(Champ(form, "InfoDonnees"), Donnees)
    End Function

    ''' <summary>What a user does in a box: goes into it, types, and goes on to another field.</summary>
    Private Shared Sub Saisir(form As frmMenu, boite As TextBox, texte As String)
        ' Focus returns False when the box cannot take focus, for example when it is disabled or
        ' the form is hidden. The assert catches typing into a box the user could not reach.
        Assert.True(boite.Focus())
        boite.Text = texte
        ' Focus then moves to txtNom, or to cboSexe when the box is txtNom itself. Leaving the box
        ' raises its leave and validation events, as tabbing out would, so the form checks and
        ' stores the entry.
        Call If(boite Is form.txtNom, CType(form.cboSexe, Control), form.txtNom).Focus()
    End Sub

    Private Shared Sub Dater(form As frmMenu, selecteur As DateTimePicker, valeur As Date)
        ' Setting Value raises ValueChanged only when the date actually changes.
        selecteur.Value = valeur
        ' Calling the handler directly, with the picker as sender, makes the form's date rules run
        ' even when the value was already equal.
        Appel(form, "DateTimePicker_ValueChanged", selecteur, EventArgs.Empty)
    End Sub

    Private Shared Function Argent(valeur As Decimal, Optional decimales As Integer = 0) As String
        ' Expected texts are built with the program's own FaireFormatTextBox, so they match what
        ' the form displays under the current format settings. decimales is 0 for whole-dollar
        ' fields and 2 for payments.
        Return FaireFormatTextBox(valeur, True, decimales, False)
    End Function

    Private Shared Function CinqAns(Optional montant As String = "100000") As frmMenu
        Dim form = Menu()
        ' Checks the 5-year deposit and enters an amount (100 000 by default), which gives a
        ' complete quote with a computed payment.
        form.chk5ans.Checked = True
        Saisir(form, form.txt5ans, montant)
        Return form
    End Function

    <Fact>
    Public Sub Start_ReplacesRatesFromServer_AndComputesThePayment()
        Dim local = Path.Combine(Dossier, "taux.xml")
        ' Resets the local taux.xml to the shipped copy, so the following equality can only hold
        ' if showing the menu replaced it with the server's file.
        File.Copy(Path.Combine(Depot, "002_CotationBRIMETRO", "src", "Data", "taux.xml"), local, True)
        Dim form = CinqAns()
        ' The form has fetched the server's rates and overwritten the local file with them.
        Assert.Equal(File.ReadAllText(Path.Combine(Depot, "stubs", "update-server", "taux.xml")), File.ReadAllText(local))
        Dim taux = CType(Champ(form, "InfoTaux"), DonneesTaux)
        Assert.Equal(0.031D, taux.Taux1)
        Assert.Equal(25000, taux.BandeDebut)
        ' With 100 000 on five years the minimum is positive. The default payment type shows that
        ' minimum in txtRenteBrute to 2 decimals.
        Dim minimum = CalculManager.Rachat(Info(form), True).Minimum
        Assert.True(minimum > 0)
        Assert.Equal(Argent(minimum, 2), form.txtRenteBrute.Text)
        ' With the server out of reach: one message, and the quote goes on with the local rates.
        Forms.GetType().GetProperty("frmMenu").SetValue(Forms, Nothing)
        ' Points the update server at a loopback address where the request fails. Dispose's Reload
        ' discards this change.
        Settings("updateServer") = "http://127.0.0.1:9"
        Using boites As New Dialogs
            form = CinqAns()
            ' The failed update must produce exactly one message box.
            Assert.Equal({"Une erreur est survenue, veuillez contacter le siège social (ERR302)"}, boites.Texts)
        End Using
        ' Taux1 is still 0.031 because the local file still holds the copy fetched in the first
        ' half of this test.
        Assert.Equal(0.031D, CType(Champ(form, "InfoTaux"), DonneesTaux).Taux1)
        Assert.Equal(Argent(CalculManager.Rachat(Info(form), True).Minimum, 2), form.txtRenteBrute.Text)
    End Sub

    <Fact>
    Public Sub Nouveau_ResetsTheQuote()
        Dim form = CinqAns()
        Saisir(form, form.txtNom, "Jean Tremblay")
        ' Nouveau clears the client's name and the deposit choice. Totals return to 0, and the
        ' payment returns to 0 shown with two decimals.
        form.tlbNouveau.PerformClick()
        Assert.Equal("", form.txtNom.Text)
        Assert.False(form.chk5ans.Checked)
        Assert.Equal(Argent(0), form.txtDepotTot.Text)
        Assert.Equal(Argent(0, 2), form.txtRenteBrute.Text)
    End Sub

    <Fact>
    Public Sub Spouse_SwitchesTheCalculationBirthDate()
        Dim form = Menu()
        ' Checking the spouse box enables the spouse's name and fills the spouse's sex list with
        ' its two choices.
        form.chkAgeConj.Checked = True
        Assert.True(form.txtNomConj.Enabled)
        Assert.Equal(2, form.cboSexeConj.Items.Count)
        Dim ddnConj = DateSerial(Now.Year - 70, 6, 1)
        ' A spouse aged 70 this year becomes the birth date used for the calculation.
        Dater(form, form.dtpDDNConj, ddnConj)
        Assert.Equal(ddnConj, Info(form).DDNCalcul)
        ' Unchecking puts the client's own birth date back as the calculation date and disables
        ' the spouse fields again.
        form.chkAgeConj.Checked = False
        Assert.Equal(Info(form).DDN, Info(form).DDNCalcul)
        Assert.False(form.txtNomConj.Enabled)
    End Sub

    <Fact>
    Public Sub ProductAndFrequence_SetThePaymentTypesAndLabel()
        Dim form = Menu()
        ' BRIMETRO, the starting product, offers two payment types. FRV adds a third, Maximum.
        Assert.Equal(2, form.cboTypeVers.Items.Count)
        form.cboTypeProduit.SelectedIndex = TypeProduitID.FRV
        Assert.Equal(3, form.cboTypeVers.Items.Count)
        ' Maximum is selected while FRV is the product.
        form.cboTypeVers.SelectedIndex = TypeVersID.Maximum
        Assert.Equal(TypeVersID.Maximum, Info(form).TypeVers)
        ' Returning to BRIMETRO, which has no Maximum, sets the payment type back to Specifie.
        ' That makes the payment box editable.
        form.cboTypeProduit.SelectedIndex = TypeProduitID.BRIMETRO
        Assert.Equal(TypeVersID.Specifie, Info(form).TypeVers)
        Assert.False(form.txtRenteBrute.ReadOnly)
        ' The payment label follows the chosen frequency; annual gives "Versement brut annuel".
        form.cboFrequence.SelectedIndex = FrequenceID.Annuelle
        Assert.Equal("Versement brut annuel", form.lblRenteBrute.Text)
    End Sub

    <Fact>
    Public Sub Deposits_BandMinimum_HeadOffice_AndVariableDeposit()
        Dim form = Menu()
        Using boites As New Dialogs
            form.chk1an.Checked = True
            ' 1 000 is under the 25 000 minimum: a message appears and the stored amount is raised
            ' to 25 000.
            Saisir(form, form.txt1an, "1000")
            Assert.Equal(25000, Info(form).Depot_Mont(1))
            ' An amount over 2 000 000 brings the head-office message. An empty box then brings
            ' the minimum message again and leaves 25 000 stored.
            Saisir(form, form.txt1an, "3000000")
            Saisir(form, form.txt1an, "")
            Assert.Equal({"Le dépôt doit être supérieur à " & Argent(25000) & ".", "Un montant supérieur à " & Argent(2000000) & " requiert une cotation du siège social.",
                          "Le dépôt doit être supérieur à " & Argent(25000) & "."}, boites.Texts)
        End Using
        Assert.Equal(25000, Info(form).Depot_Mont(1))
        Assert.Equal(Argent(25000), form.txtDepotTot.Text)
        ' Focusing the checkbox first moves the user out of txt1an, as a click on it would.
        form.chk6Var.Focus()
        ' Checking the variable deposit disables the 1-year deposit.
        form.chk6Var.Checked = True
        Assert.False(form.chk1an.Enabled)
        Saisir(form, form.txt6Var, "50000")
        ' The rate is typed as a percentage: 5 is stored as 0.05.
        Saisir(form, form.txtTauxVar, "5")
        Using boites As New Dialogs
            ' Pasted text that is not a number leaves the stored amount and rate as they were.
            Saisir(form, form.txt6Var, "abc")
            Saisir(form, form.txtTauxVar, "x")
            ' Two non-numeric entries yield a single message, and neither replaces the stored
            ' values.
            Assert.Equal({"Entrez un chiffre de format valide."}, boites.Texts)
        End Using
        Assert.Equal(0.05D, Info(form).Depot_Int(6))
        Assert.Equal(50000, Info(form).DepotTot)
    End Sub

    <Fact>
    Public Sub Deposits_BandBonusFollowsTheTotal()
        Dim form = Menu()
        Dim taux = CType(Champ(form, "InfoTaux"), DonneesTaux)
        form.chk1an.Checked = True
        ' Each pair is a total and the bonus expected on top of the base rate. Under 100 000 there
        ' is none; 100 000, 250 000, 500 000 and 1 000 000 start bands 1 to 4; 2 000 000 stays in
        ' band 4.
        For Each cas In {(25000L, 0D), (99999L, 0D), (100000L, taux.TauxBande1), (250000L, taux.TauxBande2), (500000L, taux.TauxBande3), (1000000L, taux.TauxBande4), (2000000L, taux.TauxBande4)}
            Saisir(form, form.txt1an, cas.Item1.ToString)
            ' The bonus for the total applies to every term's rate, not only to the 1-year
            ' deposit: the 5-year rate rises by the same amount.
            Assert.Equal(taux.Taux1 + cas.Item2, Info(form).Depot_Int(1))
            Assert.Equal(taux.Taux5 + cas.Item2, Info(form).Depot_Int(5))
        Next
    End Sub

    <Fact>
    Public Sub SpecifiedPayment_IsHeldBetweenMinimumAndDeposits()
        Dim form = CinqAns()
        ' A specified payment makes txtRenteBrute editable and lets the user's amount be kept.
        form.cboTypeVers.SelectedIndex = TypeVersID.Specifie
        Dim minimum = CalculManager.Rachat(Info(form), True).Minimum
        Using boites As New Dialogs
            ' 200 000 is more than the 100 000 deposited, so the payment is cut to the deposit
            ' total.
            Saisir(form, form.txtRenteBrute, "200000")
            Assert.Equal(100000D, Info(form).Rente)
            ' 1 is below the calculated minimum, so the payment is raised to that minimum.
            Saisir(form, form.txtRenteBrute, "1")
            Assert.Equal(minimum, Info(form).Rente)
            ' 1 000 lies between the minimum and the deposit total, so it is kept without a
            ' message.
            Saisir(form, form.txtRenteBrute, "1000")
            Assert.Equal(1000D, Info(form).Rente)
            Assert.Equal({"Le versement demandé est supérieur à la valeur totale des dépôts.", "Le versement demandé est inférieur au minimum."}, boites.Texts)
        End Using
        Assert.Equal(Argent(1000, 2), form.txtRenteBrute.Text)
    End Sub

    <Fact>
    Public Sub Dates_AgeIssueAndPaymentStartRules()
        Dim form = Menu()
        Dim ddn = Info(form).DDN
        Using boites As New Dialogs
            ' Age 30 is below the 35 minimum and age 95 above the 90 maximum. Both are refused and
            ' the earlier birth date is kept.
            Dater(form, form.dtpDDN, Now.Date.AddYears(-30))
            Dater(form, form.dtpDDN, Now.Date.AddYears(-95))
            Assert.Equal(ddn, Info(form).DDN)
            ' An issue date in the past gets a message.
            Dater(form, form.dtpEmission, Now.Date.AddDays(-1))
            ' A date 40 days ahead is limited by the 30-day rate guarantee.
            Dater(form, form.dtpEmission, Now.Date.AddDays(40))
            Dim limite = Now.Date.AddDays(30)
            ' The limited date is today plus 30 days, with the day capped at 28. For example, a
            ' limit falling on the 31st becomes the 28th of that month.
            Assert.Equal(DateSerial(limite.Year, limite.Month, Math.Min(limite.Day, 28)), Info(form).Emission)
            ' A payment start before the issue date is moved to the issue date.
            Dater(form, form.dtpDateVers, Info(form).Emission.AddDays(-1))
            Assert.Equal(Info(form).Emission, Info(form).DateVers)
            ' A start in March of the following year is moved back to the latest allowed date, the
            ' 28th of January of that year.
            Dater(form, form.dtpDateVers, DateSerial(Info(form).Emission.Year + 1, 3, 1))
            Assert.Equal(DateSerial(Info(form).Emission.Year + 1, 1, 28), Info(form).DateVers)
            ' Take(6) keeps only these rules' messages. The month-end change below may add others.
            Assert.Equal({"L’âge minimal fixé par FensaLio est de 35 ans pour ouvrir un compte BRIMETRO/FRV.",
                          "L’âge maximal fixé par FensaLio est de 90 ans pour ouvrir un compte BRIMETRO/FRV.",
                          "La date d'émission est antérieure à aujourd’hui.",
                          "La garantie de taux est de 30 jours.",
                          "Le début des versements doit se faire après l'émission du contrat.",
                          "Les versements doivent débuter au plus tard en janvier de l'année suivant l'émission du contrat."}, boites.Texts.Take(6))
            ' The month's last day goes back to the 28th, or on to the next 1st when that 28th is past.
            Dater(form, form.dtpEmission, DateSerial(Now.Year, Now.Month + 1, 0))
            ' DateSerial with day 0 gives the last day of the current month. The result must not
            ' be before today and must have a day of 28 or less.
            Assert.True(Info(form).Emission >= Now.Date AndAlso Info(form).Emission.Day <= 28)
        End Using
    End Sub

    <Fact>
    Public Sub Chiffrier_ShowsTheNonZeroColumnsNamedAndFormatted()
        Dim form = CinqAns()
        ' The schedule form opens with its own default instance and disables the menu while it is
        ' open.
        form.tlbChiffrier.PerformClick()
        Dim chiffrier As frmChiffrier = Global.CotationBRIMETRO.My.MyProject.Forms.frmChiffrier
        Dim colonnes = chiffrier.DataGridView1.Columns.Cast(Of DataGridViewColumn).ToList()
        ' Only columns holding values are shown, each with its French header.
        Assert.Equal({"Année", "Âge", "Solde au 1er janvier", "Versement mensuel", "Minimum mensuel"}, colonnes.Select(Function(c) c.Name))
        ' The balance column uses C2, currency with 2 decimals.
        Assert.Equal("C2", colonnes(2).DefaultCellStyle.Format)
        ' More than 30 rows: one row per year of the schedule.
        Assert.True(chiffrier.DataGridView1.Rows.Count > 30)
        Assert.False(form.Enabled)
        chiffrier.Close()
        ' Closing the schedule re-enables the menu.
        Assert.True(form.Enabled)
    End Sub

    <Fact>
    Public Sub Visualiser_ExportsTheIllustration_AndClosingDeletesIt()
        ' The broker's name comes from settings and must appear on the illustration.
        Settings.NomCourtier = "Marie Courtier"
        Dim form = CinqAns()
        Saisir(form, form.txtNom, "Jean Tremblay")
        form.chkAgeConj.Checked = True
        Saisir(form, form.txtNomConj, "Louise Tremblay")
        ' The current counter names the PDF, UV followed by the number, in the Illustration
        ' folder.
        Dim numero = CInt(Champ(form, "CompteurEnCours"))
        Dim pdf = Path.Combine(Dossier, "Illustration", "UV" & numero & ".pdf")
        ' The Dialogs block closes any message box that the export may open.
        Using New Dialogs
            form.tlbVisualiser.PerformClick()
        End Using
        ' pdftotext with -layout and "-" writes the PDF's text to standard output, which is read
        ' here.
        Dim lecture = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim texte = lecture.StandardOutput.ReadToEnd()
        Assert.Contains("Marie Courtier", texte)
        ' Client and spouse are joined with " et " when the spouse box is checked.
        Assert.Contains("Jean Tremblay et Louise Tremblay", texte)
        ' The 5-year deposit of 100 000 appears with its rate written as 4,20%.
        Assert.Contains(Argent(100000) & " pour une durée de 5 ans au taux de 4,20%", texte)
        Assert.Contains(Argent(Info(form).Rente, 2), texte)
        ' The text names the year after issue, when payments begin.
        Assert.Contains((Info(form).Emission.Year + 1).ToString, texte)
        form.Close()
        ' Closing the menu after an illustration adds one to the saved counter and deletes the
        ' exported PDF.
        Assert.Equal(numero + 1, Settings.Compteur)
        Assert.False(File.Exists(pdf))
    End Sub

    <Fact>
    Public Sub Imprimer_PrintsTheSamePages()
        Dim form = CinqAns()
        Saisir(form, form.txtNom, "Jean Tremblay")
        Dim sortie As New StringWriter
        Dim console = System.Console.Out
        ' Printing writes to the console here, so Console.Out is captured while the button runs.
        System.Console.SetOut(sortie)
        Try
            form.tlbImprimer.PerformClick()
        Finally
            ' Restored in Finally so a failed print does not leave later tests writing into this
            ' buffer.
            System.Console.SetOut(console)
        End Try
        Assert.Contains("Présentée à : Jean Tremblay", sortie.ToString)
        Assert.Contains(" pour une durée de 5 ans au taux de ", sortie.ToString)
    End Sub

    <Fact>
    Public Sub Courtier_RefusesAWrongPhoneLength_AndSavesAGoodOne()
        Dim form = Menu()
        ' The broker dialog opens from the menu's toolbar.
        form.tlbCourtier.PerformClick()
        Dim courtier As frmCourtier = Global.CotationBRIMETRO.My.MyProject.Forms.frmCourtier
        courtier.txtNom.Text = "Marie Courtier"
        Using boites As New Dialogs
            ' Five digits is a wrong length: closing is cancelled with a message and the dialog
            ' stays open.
            courtier.txtTel.Text = "51455"
            courtier.Close()
            Assert.Equal({"Le format du numéro de téléphone n'est pas adéquat."}, boites.Texts)
        End Using
        Assert.False(courtier.IsDisposed)
        ' Ten digits is accepted. Closing saves the number as a Long and the name, and re-enables
        ' the menu.
        courtier.txtTel.Text = "5145551234"
        courtier.Close()
        Assert.Equal(5145551234L, Settings.TelCourtier)
        Assert.Equal("Marie Courtier", Settings.NomCourtier)
        Assert.True(form.Enabled)
    End Sub

    <Fact>
    Public Sub Definir_RefusesTheSameSymbols_AndAppliesTheChoices()
        Dim form = Menu()
        form.tlbDefinir.PerformClick()
        Dim format As frmFormat = Global.CotationBRIMETRO.My.MyProject.Forms.frmFormat
        Using boites As New Dialogs
            ' Changing grouping to 1 while the decimal choice is still 0 uses the same symbol for
            ' both, so it is refused and grouping stays 0.
            format.cboGroupement.SelectedValue = 1
            Assert.Equal({"Le symbole de groupement des chiffres doit être différent du symbole de décimal."}, boites.Texts)
        End Using
        Assert.Equal(0, Settings.InfoGroupement)
        ' The decimal choice must change first. After that, the same grouping choice is accepted.
        format.cboDecimal.SelectedValue = 1
        format.cboGroupement.SelectedValue = 1
        format.cboDollar.SelectedValue = 1
        format.cboDate.SelectedValue = 1
        ' The sample amount and date show the chosen symbols and the yyyy-MM-dd date pattern, and
        ' all four choices are saved to settings.
        Assert.Equal("$123,456,789.12", format.txtChiffre.Text)
        Assert.Equal(Now.ToString("yyyy-MM-dd"), format.txtDate.Text)
        Assert.Equal({1, 1, 1, 1}, {Settings.InfoDecimal, Settings.InfoGroupement, Settings.InfoDollar, Settings.InfoDate})
    End Sub

    <Fact>
    Public Sub APropos_ShowsTheProductAndVersion()
        ' The About box shows the product name and version. Its OK button closes and disposes it.
        Menu().tlbAPropos.PerformClick()
        Dim apropos As frmAPropos = Global.CotationBRIMETRO.My.MyProject.Forms.frmAPropos
        Assert.Equal("Logiciel de cotation de BRIMETRO/FRV", apropos.LabelProductName.Text)
        Assert.Equal("Version 1.0.0 (Avril 2015)", apropos.LabelVersion.Text)
        apropos.OKButton.PerformClick()
        Assert.True(apropos.IsDisposed)
    End Sub

    <Fact>
    Public Sub NoDeposit_StopsVisualiserImprimerAndChiffrier()
        Dim form = Menu()
        Using boites As New Dialogs
            ' Without any deposit, each of the three actions stops with the same message, so three
            ' identical texts are expected.
            form.tlbVisualiser.PerformClick()
            form.tlbImprimer.PerformClick()
            form.tlbChiffrier.PerformClick()
            Assert.Equal(Enumerable.Repeat("Veuillez spécifier au moins un dépôt.", 3), boites.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub Quitter_ClosesAndKeepsTheCounter()
        Dim form = Menu()
        ' Quitting without producing an illustration leaves the saved counter unchanged, unlike
        ' closing after Visualiser.
        Dim numero = CInt(Champ(form, "CompteurEnCours"))
        form.smQuitter.PerformClick()
        Assert.True(form.IsDisposed)
        Assert.Equal(numero, Settings.Compteur)
    End Sub

    ''' <summary>A quote issued 2025-06-15 for a client born in 1960 (65 on 2026-01-01), 100 000 $ for one year at 3 %.</summary>
    Private Shared Function Cotation(produit As TypeProduitID) As Donnees
        ' Builds quote data without a form. Initialise is called before any field is set, then one
        ' 1-year deposit of 100 000 at 3 % is added.
        Dim donnees As New Donnees
        donnees.Initialise()
        ' DDNCalcul is set to the client's own birth date, as when no spouse is chosen.
        donnees.DDN = #1/1/1960# : donnees.DDNCalcul = donnees.DDN
        donnees.Emission = #6/15/2025# : donnees.DateVers = #1/1/2026#
        donnees.TypeProduit = produit
        ' A 2 % penalty, with 10 % of the balance free of penalty.
        donnees.PourcPenalite = 0.02D : donnees.PourcSansPenalite = 0.1D
        donnees.Depot_Cond(1) = True : donnees.Depot_Mont(1) = 100000 : donnees.Depot_Int(1) = 0.03D
        donnees.DepotTot = 100000
        Return donnees
    End Function

    <Fact>
    Public Sub Rachat_MinimumAndMaximumFollowTheAgeFactors()
        ' The age factor table is loaded before any Rachat call that needs it.
        CalculManager.LoadTableFacteur()
        ' Valued on 2025-12-31: 100 000 × (1 + 0.03 × 199 / 365) = 101 635.62; factors at 65: 0.04 and 0.0738.
        Dim frv = CalculManager.Rachat(Cotation(TypeProduitID.FRV), True)
        ' 101 635.62 × 0.04 / 12 = 338.79 and 101 635.62 × 0.0738 / 12 = 625.06, so Minimum and
        ' Maximum are monthly amounts.
        Assert.Equal(338.79D, frv.Minimum)
        Assert.Equal(625.06D, frv.Maximum)
        Dim brimetro = CalculManager.Rachat(Cotation(TypeProduitID.BRIMETRO), True)
        Assert.Equal(338.79D, brimetro.Minimum)
        ' BRIMETRO has the same minimum but no maximum, which is reported as 0.
        Assert.Equal(0D, brimetro.Maximum)
        ' A specified FRV payment indexed at 3 % is held to each year's maximum.
        Dim indexe = Cotation(TypeProduitID.FRV)
        indexe.TypeVers = TypeVersID.Specifie : indexe.Rente = 600 : indexe.Index = True : indexe.PourcIndex = 0.03D
        ' With False, Rachat leaves a year-by-year illustration in DonneesIllust, which is read
        ' back below.
        CalculManager.Rachat(indexe, False)
        Dim lu As New DataSet
        Call New System.Data.SqlServerCe.SqlCeDataAdapter("SELECT VersMs, MaxMs FROM DonneesIllust WHERE MaxMs > 0 ORDER BY Annee", connection).Fill(lu, "t")
        Dim annees = lu.Tables(0).Rows.Cast(Of DataRow).ToList()
        ' The first year pays the 600 asked for. In every later year, the indexed payment never
        ' exceeds that year's maximum.
        Assert.Equal(600.0, CDbl(annees(0)("VersMs")))
        Assert.All(annees, Sub(annee) Assert.InRange(CDbl(annee("VersMs")), 0.0, CDbl(annee("MaxMs"))))
    End Sub

    <Fact>
    Public Sub Rachat_PaymentsAbovePenaltyFreeShareCostThePenalty()
        CalculManager.LoadTableFacteur()
        ' Runs a BRIMETRO quote with one 100 000 deposit at 4 % on the given term, 2 000 a month,
        ' the given penalty rate and start date, and returns the yearly rows ordered by year.
        Dim soldes = Function(penalite As Decimal, terme As Integer, debut As Date)
                         Dim donnees = Cotation(TypeProduitID.BRIMETRO)
                         donnees.Depot_Cond(1) = False : donnees.Depot_Cond(terme) = True : donnees.Depot_Mont(terme) = 100000 : donnees.Depot_Int(terme) = 0.04D
                         donnees.TypeVers = TypeVersID.Specifie : donnees.Rente = 2000 : donnees.PourcPenalite = penalite : donnees.DateVers = debut
                         CalculManager.Rachat(donnees, False)
                         Dim lu As New DataSet
                         Call New System.Data.SqlServerCe.SqlCeDataAdapter("SELECT Annee, Solde, VersMs FROM DonneesIllust ORDER BY Annee", connection).Fill(lu, "t")
                         Return lu.Tables(0)
                     End Function
        ' Balance with no penalty minus balance with a 2 % penalty, for one year's row. A
        ' difference near 0 means no penalty was charged.
        Dim ecart = Function(terme As Integer, debut As Date, annee As Integer) CDbl(soldes(0, terme, debut).Rows(annee)("Solde")) - CDbl(soldes(0.02D, terme, debut).Rows(annee)("Solde"))
        ' The variable deposit is penalty-free on every monthly payment of the year, the issue year too.
        Assert.InRange(ecart(6, #1/1/2026#, 2), 0.0, 1.0)
        ' A start in the issue year, from the month of July, also gives no penalty on the variable
        ' deposit.
        Assert.InRange(ecart(6, #7/1/2025#, 1), 0.0, 1.0)
        Dim sansPenalite = soldes(0, 5, #1/1/2026#)
        Dim avecPenalite = soldes(0.02D, 5, #1/1/2026#)
        ' In the first payment year, row 1, the full 2 000 is paid and the balance is the same
        ' with or without the penalty.
        Assert.Equal(2000.0, CDbl(avecPenalite.Rows(1)("VersMs")))
        Assert.Equal(CDbl(sansPenalite.Rows(1)("Solde")), CDbl(avecPenalite.Rows(1)("Solde")))
        ' 24 000 $ paid in 2026 against a penalty-free 10 % of the balance: the rest carries 2 % a remaining year.
        Assert.InRange(CDbl(sansPenalite.Rows(2)("Solde")) - CDbl(avecPenalite.Rows(2)("Solde")), 1000.0, 1400.0)
        ' A 1-year deposit renews in 2026, before payments start in 2027, so the 2028 payments still pay a year's penalty.
        Assert.InRange(ecart(1, #1/1/2027#, 4) - ecart(1, #1/1/2027#, 3), 250.0, 450.0)
    End Sub
End Class
