' Validates the menu form's date pickers, switches its input controls on and off, filters numeric
' keystrokes and runs its toolbar commands for an annuity quote. A date edit is checked when its
' picker closes or loses focus and is then written into the shared InfoDonnees record. When the
' edit affects payments, CalculerRente asks Rachat for the minimum and maximum amounts and
' displays the chosen one. While code changes controls itself, it sets the enCours flag so that
' handlers which check the flag ignore those changes. The report and spreadsheet commands first
' move focus to lblNom so that any pending Leave validation runs, then check VerifFinal, refresh
' the figures through Rachat and open the output.
Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on CloseUp and Leave rather than on every value change, so a date is judged only once
    ''' the user is done with the picker. The pickers of unaccepted dates are set back to the stored
    ''' value, or clamped to a value that is accepted. Any case that changes a payment-related value
    ''' sets EffectueDebutVers, and CalculerRente runs once at the end.
    ''' </summary>
    Private Sub DateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpEmission.CloseUp, dtpDDN.CloseUp, dtpDDNConj.CloseUp, dtpDDN.Leave, dtpDDNConj.Leave, dtpEmission.Leave, dtpDateVers.CloseUp, dtpDateVers.Leave
        ' Resetting CTRL.Value or calling Focus below can raise Leave or CloseUp again. The flag
        ' makes those nested calls return at once.
        If enCours Then Return
        Dim CTRL As NouveauDateTimePicker.DateTimePicker = DirectCast(sender, NouveauDateTimePicker.DateTimePicker)
        Dim Nom As String = CTRL.Name
        Dim EffectueDebutVers As Boolean = False
        enCours = True
        Select Case Nom
            Case "dtpDDN"
                If InfoDonnees.DDN <> CTRL.Value Then
                    ' The bounds come from today's month and day. For example, on the 15th of a
                    ' month, a birth date on the 14th of that month ninety years back is refused,
                    ' and one on the 15th is accepted.
                    If CTRL.Value < DateSerial(Now.Year - 90, Now.Month, Now.Day) Then
                        MsgBox("L’âge maximal fixé par FensaLio est de 90 ans pour ouvrir un compte BRIMETRO/FRV.", vbExclamation + vbOKOnly)
                        CTRL.Value = InfoDonnees.DDN
                        CTRL.Focus()
                    ElseIf CTRL.Value > DateSerial(Now.Year - 35, Now.Month, Now.Day) Then
                        MsgBox("L’âge minimal fixé par FensaLio est de 35 ans pour ouvrir un compte BRIMETRO/FRV.", vbExclamation + vbOKOnly)
                        CTRL.Value = InfoDonnees.DDN
                        CTRL.Focus()
                    Else
                        ' A new birth date triggers a recalculation only if its year changes.
                        ' Moving it from March to June of the same year updates DDN but does not
                        ' call CalculerRente.
                        If InfoDonnees.DDN.Year <> CTRL.Value.Year Then EffectueDebutVers = True
                        InfoDonnees.DDN = CTRL.Value
                    End If
                End If
            Case "dtpDDNConj"
                If InfoDonnees.DDNConj <> CTRL.Value Then
                    If CTRL.Value < DateSerial(Now.Year - 90, Now.Month, Now.Day) Then
                        MsgBox("L’âge maximal fixé par FensaLio est de 90 ans pour ouvrir un compte BRIMETRO/FRV.", vbExclamation + vbOKOnly)
                        CTRL.Value = InfoDonnees.DDNConj
                        CTRL.Focus()
                    ElseIf CTRL.Value > DateSerial(Now.Year - 35, Now.Month, Now.Day) Then
                        MsgBox("L’âge minimal fixé par FensaLio est de 35 ans pour ouvrir un compte BRIMETRO/FRV.", vbExclamation + vbOKOnly)
                        CTRL.Value = InfoDonnees.DDNConj
                        CTRL.Focus()
                    Else
                        If InfoDonnees.DDNConj.Year <> CTRL.Value.Year Then EffectueDebutVers = True
                        InfoDonnees.DDNConj = CTRL.Value
                    End If
                End If
            Case "dtpEmission"
                If InfoDonnees.Emission <> CTRL.Value Then
                    ' Interne skips both the past-date check and the 30-day check. The
                    ' 28th-of-month rule below still applies to it.
                    If CTRL.Value < Now.Date And Not Interne Then
                        MsgBox("La date d'émission est antérieure à aujourd’hui.", vbExclamation + vbOKOnly)
                        CTRL.Value = InfoDonnees.Emission
                        CTRL.Focus()
                    ElseIf CTRL.Value > Now.AddDays(30).Date And Not Interne Then
                        MsgBox("La garantie de taux est de 30 jours.", vbExclamation + vbOKOnly)
                        ' Past the 30-day limit the date is clamped to the limit, or to the 28th
                        ' before it, instead of restored, so Emission is updated and the payment
                        ' recalculated.
                        CTRL.Value = DateSerial(Now.AddDays(30).Year, Now.AddDays(30).Month, Math.Min(Now.AddDays(30).Day, 28))
                        InfoDonnees.Emission = CTRL.Value
                        EffectueDebutVers = True
                        CTRL.Focus()
                    ElseIf CTRL.Value.Day >= 29 Then
                        MsgBox("L'émission du contrat doit se faire avant ou la journée du 28.", vbExclamation + vbOKOnly)
                        CTRL.Value = DateSerial(CTRL.Value.Year, CTRL.Value.Month, 28)
                        ' From the 29th of this month on, that 28th is past: the next 1st is the
                        ' first day allowed.
                        If CTRL.Value < Now.Date And Not Interne Then CTRL.Value = DateSerial(CTRL.Value.Year, CTRL.Value.Month + 1, 1)
                        InfoDonnees.Emission = CTRL.Value
                        EffectueDebutVers = True
                        CTRL.Focus()
                    Else
                        InfoDonnees.Emission = CTRL.Value
                        EffectueDebutVers = True
                    End If
                    ' Passing True lets AjusteDateVersement silently pull the payment date up to
                    ' the new emission date. It returns True only when it showed a message, and
                    ' focus then goes to the payment date picker.
                    If AjusteDateVersement(True) Then dtpDateVers.Focus()
                End If
            Case "dtpDateVers"
                If InfoDonnees.DateVers <> CTRL.Value Then
                    InfoDonnees.DateVers = CTRL.Value
                    ' Passing False makes a payment date earlier than emission produce a message
                    ' before it is reset. EffectueDebutVers is set whether or not the date was
                    ' adjusted.
                    If AjusteDateVersement(False) Then CTRL.Focus()
                    EffectueDebutVers = True
                End If
        End Select
        enCours = False
        ' Runs after every event, whichever picker raised it, so DDNCalcul always follows the
        ' spouse or holder choice in AgeConj before any recalculation.
        If InfoDonnees.AgeConj Then
            InfoDonnees.DDNCalcul = InfoDonnees.DDNConj
        Else
            InfoDonnees.DDNCalcul = InfoDonnees.DDN
        End If
        If EffectueDebutVers Then CalculerRente()
    End Sub

    ''' <summary>
    ''' Brings InfoDonnees.DateVers and dtpDateVers into line with three rules, in this order: the
    ''' date must not fall before emission, must not pass an upper limit, and must fall on or before
    ''' the 28th. The function returns True when any message was shown, so the caller can put focus
    ''' back on a picker.
    ''' </summary>
    Private Function AjusteDateVersement(ByVal ChangementDateEmission As Boolean) As Boolean
        Dim Retour As Boolean = False
        ' When the payment date is earlier than emission, it is reset to the emission date. This
        ' is silent if emission was the value that changed.
        If InfoDonnees.Emission > InfoDonnees.DateVers Then
            If Not ChangementDateEmission Then
                MsgBox("Le début des versements doit se faire après l'émission du contrat.", vbExclamation + vbOKOnly)
                Retour = True
            End If
            dtpDateVers.Value = InfoDonnees.Emission
            InfoDonnees.DateVers = dtpDateVers.Value
        End If
        If InfoDonnees.Frequence = FrequenceID.Mensuelle Then
            ' Monthly payments must start by the 28th of January of the year after emission. For
            ' example, with emission in any month of year Y, a start in February of Y+1 becomes
            ' the 28th of January of Y+1. Other frequencies may start as late as the 28th of
            ' December of Y+1.
            If InfoDonnees.DateVers > DateSerial(InfoDonnees.Emission.Year + 1, 1, 28) Then
                MsgBox("Les versements doivent débuter au plus tard en janvier de l'année suivant l'émission du contrat.", vbExclamation + vbOKOnly)
                dtpDateVers.Value = DateSerial(InfoDonnees.Emission.Year + 1, 1, 28)
                InfoDonnees.DateVers = dtpDateVers.Value
                Retour = True
            End If
        Else
            If InfoDonnees.DateVers > DateSerial(dtpEmission.Value.Year + 1, 12, 28) Then
                MsgBox("Les versements doivent débuter au plus tard dans l'année suivant l'émission du contrat.", vbExclamation + vbOKOnly)
                dtpDateVers.Value = DateSerial(dtpEmission.Value.Year + 1, 12, 28)
                InfoDonnees.DateVers = dtpDateVers.Value
                Retour = True
            End If
        End If
        ' Applied last, so a date produced by the earlier steps is also limited to the 28th. For
        ' example, the 31st becomes the 28th of the same month.
        If InfoDonnees.DateVers.Day >= 29 Then
            MsgBox("L'émission du contrat doit se faire avant ou la journée du 28.", vbExclamation + vbOKOnly)
            dtpDateVers.Value = DateSerial(dtpDateVers.Value.Year, dtpDateVers.Value.Month, 28)
            InfoDonnees.DateVers = dtpDateVers.Value
            Retour = True
        End If
        Return Retour
    End Function

    ''' <summary>
    ''' Enables or disables one group of inputs, chosen by Quoi, and refills it from InfoDonnees.
    ''' Enabled fields get CouleurDispo, and disabled ones get CouleurPasDispo and are mostly
    ''' cleared. NumCert and Desactive_Chk are used only for the Certificat1 group.
    ''' </summary>
    Private Sub RendreUtilisable(ByVal Quoi As ControleID, ByVal Utilisable As Boolean, Optional ByVal NumCert As Integer = 0, Optional ByVal Desactive_Chk As Boolean = False)
        Select Case Quoi
            Case ControleID.DDNConjoint 'Date de Naissance
                If Utilisable Then
                    txtNomConj.Text = InfoDonnees.NomConj
                    txtNomConj.Enabled = True
                    txtNomConj.BackColor = CouleurDispo

                    ' The combo is rebound while enCours is set, so that setting DataSource and
                    ' SelectedIndex is ignored by handlers that check the flag. SelectedIndex is
                    ' taken directly from the stored SexeConj value.
                    enCours = True
                    cboSexeConj.ValueMember = "CodeID"
                    cboSexeConj.DisplayMember = "Nom"
                    cboSexeConj.DataSource = LoadCbo(ControleID.SexeConj, 0)
                    cboSexeConj.SelectedIndex = InfoDonnees.SexeConj
                    enCours = False
                    cboSexeConj.Enabled = True
                    cboSexeConj.BackColor = CouleurDispo

                    dtpDDNConj.CustomFormat = Application.CurrentCulture.DateTimeFormat.ShortDatePattern
                    dtpDDNConj.Enabled = True
                    dtpDDNConj.BackColor = CouleurDispo
                    dtpDDNConj.Value = InfoDonnees.DDNConj
                    ' Showing the spouse's fields makes the spouse's birth date the basis of the
                    ' calculation. Hiding them switches the basis back to the holder's date.
                    InfoDonnees.DDNCalcul = InfoDonnees.DDNConj
                Else
                    txtNomConj.Text = ""
                    txtNomConj.Enabled = False
                    txtNomConj.BackColor = CouleurPasDispo

                    enCours = True
                    cboSexeConj.ValueMember = "CodeID"
                    cboSexeConj.DisplayMember = "Nom"
                    cboSexeConj.DataSource = CboVide()
                    cboSexeConj.SelectedIndex = 0
                    enCours = False
                    cboSexeConj.Enabled = False
                    cboSexeConj.BackColor = CouleurPasDispo

                    ' A blank custom format makes the disabled picker show nothing instead of a
                    ' stale date.
                    dtpDDNConj.CustomFormat = " "
                    dtpDDNConj.Enabled = False
                    dtpDDNConj.BackColor = CouleurPasDispo
                    InfoDonnees.DDNCalcul = InfoDonnees.DDN
                End If
            ' NumCert picks the deposit term, from 1 to 5 years, or 6 for the variable-rate
            ' deposit. Desactive_Chk unchecks and locks the term's checkbox and forces Utilisable
            ' to False, so the amount box is disabled along with it.
            Case ControleID.Certificat1

                enCours = True
                Select Case NumCert
                    Case 1
                        If Desactive_Chk Then
                            chk1an.Checked = False
                            chk1an.Enabled = False
                            Utilisable = False
                        Else
                            chk1an.Checked = InfoDonnees.Depot_Cond(1)
                            chk1an.Enabled = True
                        End If
                        If Utilisable Then
                            txt1an.Enabled = True
                            txt1an.BackColor = CouleurDispo
                            txt1an.Text = FaireFormatTextBox(InfoDonnees.Depot_Mont(1), True, 0, False)
                        Else
                            txt1an.Enabled = False
                            txt1an.BackColor = CouleurPasDispo
                            txt1an.Text = ""
                        End If
                    Case 2
                        If Desactive_Chk Then
                            chk2ans.Checked = False
                            chk2ans.Enabled = False
                            Utilisable = False
                        Else
                            chk2ans.Checked = InfoDonnees.Depot_Cond(2)
                            chk2ans.Enabled = True
                        End If
                        If Utilisable Then
                            txt2ans.Enabled = True
                            txt2ans.BackColor = CouleurDispo
                            txt2ans.Text = FaireFormatTextBox(InfoDonnees.Depot_Mont(2), True, 0, False)
                        Else
                            txt2ans.Enabled = False
                            txt2ans.BackColor = CouleurPasDispo
                            txt2ans.Text = ""
                        End If
                    Case 3
                        If Desactive_Chk Then
                            chk3ans.Checked = False
                            chk3ans.Enabled = False
                            Utilisable = False
                        Else
                            chk3ans.Checked = InfoDonnees.Depot_Cond(3)
                            chk3ans.Enabled = True
                        End If
                        If Utilisable Then
                            txt3ans.Enabled = True
                            txt3ans.BackColor = CouleurDispo
                            txt3ans.Text = FaireFormatTextBox(InfoDonnees.Depot_Mont(3), True, 0, False)
                        Else
                            txt3ans.Enabled = False
                            txt3ans.BackColor = CouleurPasDispo
                            txt3ans.Text = ""
                        End If
                    Case 4
                        If Desactive_Chk Then
                            chk4ans.Checked = False
                            chk4ans.Enabled = False
                            Utilisable = False
                        Else
                            chk4ans.Checked = InfoDonnees.Depot_Cond(4)
                            chk4ans.Enabled = True
                        End If
                        If Utilisable Then
                            txt4ans.Enabled = True
                            txt4ans.BackColor = CouleurDispo
                            txt4ans.Text = FaireFormatTextBox(InfoDonnees.Depot_Mont(4), True, 0, False)
                        Else
                            txt4ans.Enabled = False
                            txt4ans.BackColor = CouleurPasDispo
                            txt4ans.Text = ""
                        End If
                    Case 5
                        If Desactive_Chk Then
                            chk5ans.Checked = False
                            chk5ans.Enabled = False
                            Utilisable = False
                        Else
                            chk5ans.Checked = InfoDonnees.Depot_Cond(5)
                            chk5ans.Enabled = True
                        End If
                        If Utilisable Then
                            txt5ans.Enabled = True
                            txt5ans.BackColor = CouleurDispo
                            txt5ans.Text = FaireFormatTextBox(InfoDonnees.Depot_Mont(5), True, 0, False)
                        Else
                            txt5ans.Enabled = False
                            txt5ans.BackColor = CouleurPasDispo
                            txt5ans.Text = ""
                        End If
                    ' The variable-rate deposit and the total deposit are mutually exclusive.
                    ' Enabling term 6 blanks and disables the total, and disabling term 6 shows
                    ' the total from DepotTot.
                    Case 6
                        If Utilisable Then
                            txt6Var.Enabled = True
                            txt6Var.BackColor = CouleurDispo
                            txt6Var.Text = FaireFormatTextBox(InfoDonnees.Depot_Mont(6), True, 0, False)

                            lblTauxVar.Enabled = True
                            txtTauxVar.Enabled = True
                            txtTauxVar.BackColor = CouleurDispo
                            txtTauxVar.Text = FaireFormatTextBox(InfoDonnees.Depot_Int(6), True, 2, True)
                            lblDepotVar.Enabled = True

                            lblDepotTot.Enabled = False
                            txtDepotTot.Enabled = False
                            txtDepotTot.Text = ""
                        Else
                            txt6Var.Enabled = False
                            txt6Var.BackColor = CouleurPasDispo
                            txt6Var.Text = ""

                            lblTauxVar.Enabled = False
                            txtTauxVar.Enabled = False
                            txtTauxVar.BackColor = CouleurPasDispo
                            txtTauxVar.Text = ""
                            lblDepotVar.Enabled = False

                            lblDepotTot.Enabled = True
                            txtDepotTot.Enabled = True
                            txtDepotTot.Text = FaireFormatTextBox(InfoDonnees.DepotTot, True, 0, False)
                        End If
                End Select
                enCours = False

            Case ControleID.Index
                enCours = True
                If Utilisable Then
                    chkIndex.Enabled = True
                    chkIndex.Checked = InfoDonnees.Index
                    ' Enabling the index checkbox always disables the index-rate box. That nested
                    ' call clears enCours when it finishes.
                    RendreUtilisable(ControleID.Taux_Index, False, 0, False)
                Else
                    chkIndex.Enabled = False
                    chkIndex.Checked = False
                End If

                enCours = False
            Case ControleID.Taux_Index
                enCours = True
                If Utilisable Then
                    txtIndex.Enabled = True
                    txtIndex.Text = FaireFormatTextBox(InfoDonnees.PourcIndex, True, 2, True)
                    txtIndex.BackColor = CouleurDispo
                Else
                    txtIndex.Enabled = False
                    txtIndex.Text = ""
                    txtIndex.BackColor = CouleurPasDispo
                End If
                enCours = False
            ' Both branches display the current Rente. Only whether the user may edit it changes.
            Case ControleID.DernierMontant
                If Utilisable Then
                    txtRenteBrute.ReadOnly = False
                    txtRenteBrute.BackColor = CouleurDispo
                    txtRenteBrute.Text = FaireFormatTextBox(InfoDonnees.Rente, True, 2, False)
                Else
                    txtRenteBrute.ReadOnly = True
                    txtRenteBrute.BackColor = CouleurPasDispo
                    txtRenteBrute.Text = FaireFormatTextBox(InfoDonnees.Rente, True, 2, False)
                End If

            Case ControleID.TypeVers
                If Utilisable Then
                    enCours = True
                    cboTypeVers.ValueMember = "CodeID"
                    cboTypeVers.DisplayMember = "Nom"
                    cboTypeVers.DataSource = LoadCbo(ControleID.TypeVers, 0)
                    cboTypeVers.SelectedIndex = InfoDonnees.TypeVers
                    enCours = False
                Else
                    enCours = True
                    cboTypeVers.ValueMember = "CodeID"
                    cboTypeVers.DisplayMember = "Nom"
                    ' The disabled state loads a different list, selected by argument 2, and turns
                    ' a Maximum choice into Specifie. The selected index is then stored back as
                    ' TypeVers, so list positions are treated as TypeVersID values.
                    cboTypeVers.DataSource = LoadCbo(ControleID.TypeVers, 2)
                    cboTypeVers.SelectedIndex = IIf(InfoDonnees.TypeVers = TypeVersID.Maximum, TypeVersID.Specifie, InfoDonnees.TypeVers)
                    enCours = False
                    InfoDonnees.TypeVers = cboTypeVers.SelectedIndex
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Digit-only filter for amount and rate boxes. Backspace is always allowed.
    ''' </summary>
    Private Sub Nombre_Decimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt5ans.KeyPress, txt4ans.KeyPress, txt3ans.KeyPress, txt2ans.KeyPress, txt1an.KeyPress, txtRenteBrute.KeyPress, txtTauxVar.KeyPress, txtIndex.KeyPress, txt6Var.KeyPress
        Dim Ctrl As TextBox = DirectCast(sender, TextBox)
        Dim NomTextBox As String = Ctrl.Name
        Dim Virgule As Boolean = True
        Dim Sep As String = Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
        ' In these boxes, typing either '.' or ',' inserts the current culture's decimal
        ' separator, but only if the text does not already contain it. For example, with ',' as
        ' the separator, '.' becomes ','. A second separator stays flagged and is rejected below
        ' as a non-digit.
        If NomTextBox = "txtRenteBrute" Or NomTextBox = "txtVers1ere" Or NomTextBox = "txtTauxVar" Or NomTextBox = "txtIndex" Then
            If e.KeyChar = "." Or e.KeyChar = "," Then
                If Not Ctrl.Text.Contains(Sep) Then
                    If Sep = "," Then
                        e.KeyChar = ","c
                    Else
                        e.KeyChar = "."c
                    End If
                    Virgule = False
                End If
            End If
        End If
        ' In the other boxes Virgule stays True, so any separator is refused and only whole
        ' numbers can be typed.
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> ChrW(Keys.Back) And Virgule Then
            e.Handled = True 'Rejette la saisie
        End If
    End Sub

    Private Sub tlbDefinir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbDefinir.Click
        ' The form is filled from the current InfoDonnees before it is shown.
        frmFormat.RemplirInfoDonnees(InfoDonnees)
        frmFormat.Show()
    End Sub

#Region "Calculer Rente"
    ''' <summary>
    ''' Rachat computes the minimum and maximum payments from InfoDonnees. Rente is overwritten only
    ''' for the Minimum and Maximum types, so any other type keeps the amount already stored. With
    ''' MettreMontant False, the text box is left unchanged and the caller receives only the result.
    ''' </summary>
    Private Function CalculerRente(Optional ByVal MettreMontant As Boolean = True) As ResultatPourMenu
        Me.Cursor = Cursors.WaitCursor
        Dim Rslt As ResultatPourMenu = Rachat(InfoDonnees, True)
        If InfoDonnees.TypeVers = TypeVersID.Minimum Then
            InfoDonnees.Rente = Rslt.Minimum
        ElseIf InfoDonnees.TypeVers = TypeVersID.Maximum Then
            InfoDonnees.Rente = Rslt.Maximum
        End If
        If MettreMontant Then txtRenteBrute.Text = FaireFormatTextBox(InfoDonnees.Rente, True, 2, False)
        Me.Cursor = Cursors.Default
        Return Rslt
    End Function
#End Region

#Region "Boutons menu"
    Private Sub Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles smNouveau.Click, tlbNouveau.Click
        ' The order matters: the record is reset first, the controls are refilled from it, and
        ' then the payment is recalculated from those values.
        InfoDonnees.Initialise()
        InitialiseValeur()
        CalculerRente(True)
    End Sub

    Private Sub tlbAPropos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smAPropos.Click, tlbAPropos.Click
        frmAPropos.Show()
    End Sub


    Private Sub tlbChiffrier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smChiffrier.Click, tlbChiffrier.Click
        ' Taking focus away from the current control lets its Leave validation run before
        ' VerifFinal checks the data. A True result from VerifFinal cancels the command.
        lblNom.Focus()
        If VerifFinal() Then Exit Sub
        Me.Cursor = Cursors.AppStarting
        Rachat(InfoDonnees, False)
        frmChiffrier.Show()
        ' The menu form stays disabled while the spreadsheet form is open.
        Me.Enabled = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tlbCourtier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smInfoCourtier.Click, tlbCourtier.Click
        frmCourtier.Show()
        Me.Enabled = False
    End Sub
#End Region

    Private Sub smVisualiser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smVisualiser.Click, tlbVisualiser.Click
        Try
            lblNom.Focus()
            If VerifFinal() Then Return
            ProgBarRapport.Value = 10

            Dim FileNom As String = FichierTemp
            ' CompteurEnCours gives each preview its own file name in the temporary folder,
            ' UV0.pdf, UV1.pdf and so on. A file still open from an earlier preview is therefore
            ' not overwritten.
            FileNom &= "UV" & CStr(CompteurEnCours) & ".pdf" 'On définit le nom du fichier ici
            CompteurEnCours += 1
            Me.Cursor = Cursors.AppStarting
            ProgBarRapport.Value = 20
            ' Report data is filled from InfoDonnees and InfoTaux before the report object is
            ' built and run.
            MettreInfo(InfoDonnees, InfoTaux)
            ProgBarRapport.Value = 40

            rpt = New RapportMaster
            VisionneurPdf = New DataDynamics.ActiveReports.Viewer.Viewer
            VisionneurPdf.Document = rpt.Document

            ' Figures are refreshed through Rachat right before the report runs, so the PDF
            ' reflects the latest inputs.
            Rachat(InfoDonnees, False)
            rpt.Run(True)
            Me.Cursor = Cursors.Default
            pdfExporter.Export(VisionneurPdf.Document, FileNom)
            ProgBarRapport.Value = 100
            ' Opens the exported PDF with whatever program the system associates with the file.
            Diagnostics.Process.Start(FileNom)
            ProgBarRapport.Value = 0
        Catch ex As Exception
            ' Any failure while preparing, exporting or opening the report is shown to the user,
            ' and the cursor is restored.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
