Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    'Flag qui indique si le traitement est en cours.
    ''' <summary>
    ''' The enCours flag suspends every handler while processing is under way, so values set in code
    ''' do not trigger validation.
    ''' </summary>
    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txt1an.Leave, txt2ans.Leave, txt3ans.Leave, txt4ans.Leave, txt5ans.Leave, txt6Var.Leave, txtNom.Leave, txtNomConj.Leave, txtRenteBrute.Leave, txtTauxVar.Leave, txtIndex.Leave
        'Lors du départ d'un TextBox, formate le montant et valide que le montant entré respect certaines règles d'affaires.
        'Met à jour le dépot total, le versement et le montant fournit aux fonctions de calculs.

        If enCours Then Exit Sub

        'Récupère les informations passées.
        Dim txtDepot As TextBox = CType(sender, TextBox)
        Dim NomTxt As String = txtDepot.Name
        Dim Index As Integer = 0 'Ne peut pas initialiser avec InfoDonnees.Depot_Mont(Index) = 0, car certains controles n'ont pas de montant associer (ex. txtRenteBrute)
        Dim OldValeurLng As Long = 0
        Dim OldValeurDec As Decimal = 0

        ' In a deposit box (a digit after "txt"), text that is not a number puts the stored amount
        ' back, before any check reads the amount.
        If Char.IsDigit(NomTxt(3)) Then
            'S'il y a du texte dans le montant, va chercher la valeur; sinon, mettre 0
            If txtDepot.Text = "" Then txtDepot.Text = "0"
            If Not IsNumeric(txtDepot.Text) Then
                MsgBox("Entrez un chiffre de format valide.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                txtDepot.Text = InfoDonnees.Depot_Mont(CInt(NomTxt.Substring(3, 1))).ToString
            End If
        End If

        ' Only the five fixed terms are held to the band minimum; the variable deposit and the
        ' other boxes are not. Interne skips this check.
        If NomTxt = "txt1an" Or NomTxt = "txt2ans" Or NomTxt = "txt3ans" Or NomTxt = "txt4ans" Or NomTxt = "txt5ans" Then
            'Vérification que la valeur ajoutée est plus grande que le minimum de la bande 0
            If CLng(txtDepot.Text) < InfoTaux.BandeDebut And [Interne] = False Then
                MsgBox("Le dépôt doit être supérieur à " & FaireFormatTextBox(InfoTaux.BandeDebut, True, 0, False) & ".", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                ' The reset value continues into the Select below and becomes the stored amount
                ' for that term. Focus comes first: the Enter it raises puts the stored amount in
                ' the box.
                txtDepot.Focus()
                txtDepot.Text = FaireFormatTextBox(InfoTaux.BandeDebut, True, 0, False)
            End If
        End If

        'Mettre à jour le montant entré.
        Select Case NomTxt
            Case "txtNom"
                InfoDonnees.Nom = txtDepot.Text

            Case "txtNomConj"
                InfoDonnees.NomConj = txtDepot.Text

            Case "txtRenteBrute"
                ' The limits are computed before the new payment is stored.
                Dim MinMax As ResultatPourMenu = CalculerRente(False)
                'Valider la rente est un chiffre
                If Not IsNumeric(txtDepot.Text) Then
                    'Rente invalide
                    MsgBox("Entrez un chiffre de format valide.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                    ' Non-numeric input is replaced by the stored payment, so the comparison below
                    ' sees no change.
                    txtDepot.Text = FaireFormatTextBox(InfoDonnees.Rente, True, 2, False)
                End If
                If txtDepot.Text = "" Then txtDepot.Text = "0"
                ' The checks apply in order: minimum first, maximum only for FRV, then the total
                ' of deposits. Outside FRV the total is the only upper limit.
                If InfoDonnees.Rente <> CDec(txtDepot.Text) Then
                    'Valider que la rente respecte les limites de validation.
                    'S'il y a un ajustement à faire, ne pas faire de re-calcul puisque le montant utilisé est le MIN/MAX du versement.
                    'S'il n'y a pas d'ajustement à faire, faire le re-calcul.
                    If CDec(txtDepot.Text) < MinMax.Minimum Then
                        'Rente inférieur au minimum.
                        MsgBox("Le versement demandé est inférieur au minimum.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                        InfoDonnees.Rente = MinMax.Minimum
                        txtDepot.Focus()
                    ElseIf CDec(txtDepot.Text) > MinMax.Maximum And InfoDonnees.TypeProduit = TypeProduitID.FRV Then
                        'Rente supérieur au maximum.
                        MsgBox("Le versement demandé est supérieur au maximum.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                        InfoDonnees.Rente = MinMax.Maximum
                        txtDepot.Focus()
                    ElseIf CDec(txtDepot.Text) > InfoDonnees.DepotTot Then
                        'Rente supérieur au montant accumulé.
                        MsgBox("Le versement demandé est supérieur à la valeur totale des dépôts.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                        InfoDonnees.Rente = InfoDonnees.DepotTot
                        txtDepot.Focus()
                    Else
                        'Ok, Rente respecte les limites.
                        InfoDonnees.Rente = CDec(txtDepot.Text)
                    End If
                End If
                ' The text is always rebuilt from the stored value, so it shows the clamped amount
                ' when a limit was applied.
                txtDepot.Text = FaireFormatTextBox(InfoDonnees.Rente, True, 2, False)

            Case "txtTauxVar" 'Taux variable
                ' An empty box, or one that holds no number, restores the current rate instead of zero.
                If Not IsNumeric(txtDepot.Text) Then txtDepot.Text = (InfoDonnees.Depot_Int(6) * 100).ToString
                If InfoDonnees.Depot_Int(6) <> Math.Round(CDec(txtDepot.Text) / 100, 4) Then
                    OldValeurDec = InfoDonnees.Depot_Int(6)
                    ' The box holds a percentage and the stored rate a fraction rounded to four
                    ' places, so 5.25 is stored as 0.0525.
                    InfoDonnees.Depot_Int(6) = Math.Round(CDec(txtDepot.Text) / 100, 4) 'Mettre à jour le depot puisque le depot est retour en décimale.
                    'Puisque le montant a changé, re-calculer le dépot total et la rente.
                    CalculerDepotTot(True)
                End If
                txtDepot.Text = FaireFormatTextBox(InfoDonnees.Depot_Int(6), True, 2, True)

            Case "txtIndex" 'Pourc. d'indexation
                If Not IsNumeric(txtDepot.Text) Then txtDepot.Text = (InfoDonnees.PourcIndex * 100).ToString
                ' The index percentage takes part in no total, so no recalculation follows.
                If InfoDonnees.PourcIndex <> Math.Round(CDec(txtDepot.Text) / 100, 4) Then
                    OldValeurDec = InfoDonnees.PourcIndex
                    InfoDonnees.PourcIndex = Math.Round(CDec(txtDepot.Text) / 100, 4)
                End If
                txtDepot.Text = FaireFormatTextBox(InfoDonnees.PourcIndex, True, 2, True)

            Case Else
                'Obtient l'index du montant.
                Index = CInt(NomTxt.Substring(3, 1))
                If InfoDonnees.Depot_Mont(Index) <> CLng(txtDepot.Text) Then
                    'Sauvegarder un ancien montant
                    OldValeurLng = InfoDonnees.Depot_Mont(Index)
                    'Mettre à jour le montant.
                    InfoDonnees.Depot_Mont(Index) = CType(txtDepot.Text, Long)
                    'Puisque le montant a changer, re-calculer le dépot total et la rente.
                    If CalculerDepotTot(True) Then
                        ' The total passed BandeFin, so the previous amount is restored and the
                        ' total recalculated to bring the band rates and the payment back to their
                        ' earlier state.
                        InfoDonnees.Depot_Mont(Index) = OldValeurLng
                        CalculerDepotTot(True)
                        txtDepot.Focus()
                    End If
                End If
                txtDepot.Text = FaireFormatTextBox(InfoDonnees.Depot_Mont(Index), True, 0, False)
        End Select
    End Sub
#Disable Warning IDE0060 ' Supprimer le paramètre inutilisé
    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk1an.CheckedChanged, chk2ans.CheckedChanged, chk3ans.CheckedChanged, chk4ans.CheckedChanged, chk5ans.CheckedChanged, chk6Var.CheckedChanged, chkAgeConj.CheckedChanged, chkIndex.CheckedChanged
#Enable Warning IDE0060 ' Supprimer le paramètre inutilisé
        'Lors du changement de condition de dépot.
        'Met à jour la liste des dépots utilisés et fait le calcul du dépot total.

        If enCours Then Exit Sub

        'Récupère les informations passées.
        Dim chkDepot As CheckBox = CType(sender, CheckBox)
        Dim NomTxt As String = chkDepot.Name
        Dim Index As Integer = 0 'Ne peut pas initialiser avec InfoDonnees.Depot_Mont(Index) = 0, car certains controles n'ont pas de montant associer (ex. txtRenteBrute)
        Dim OldValeurDepot As Boolean = False

        'Mettre à jour le montant entré.
        Select Case NomTxt
            Case "chkAgeConj"
                'Passe l'état au montant des conditions.
                InfoDonnees.AgeConj = chkDepot.Checked
                'Rendre utiliser, variable as controlId, eventControl as boolean, index as integer, utiliserControl as boolean
                RendreUtilisable(ControleID.AgeConj, InfoDonnees.AgeConj, 0, False)
                'Faire le calcul de la rente.
                CalculerRente(True)
            ' Only the enabled state changes here; the payment is not recalculated.
            Case "chkIndex"
                'Passe l'état au montant des conditions.
                InfoDonnees.Index = chkDepot.Checked
                'Rendre utiliser, variable as controlId, eventControl as boolean, index as integer, utiliserControl as boolean
                RendreUtilisable(ControleID.Taux_Index, InfoDonnees.Index, 0, False)
            Case Else
                'Obtient l'index du montant.
                Index = CInt(NomTxt.Substring(3, 1))
                OldValeurDepot = InfoDonnees.Depot_Cond(Index)
                'Passe l'état au montant des conditions.
                InfoDonnees.Depot_Cond(Index) = chkDepot.Checked
                'Puisque l'état a été changé, faire le calcul du montant total du dépot (plus vérif pour savoir si doit l'envoyer au siege social)
                If CalculerDepotTot(True) = True Then
                    ' Setting Checked back to the old state raises this handler again, which
                    ' recalculates the total with the restored condition.
                    InfoDonnees.Depot_Cond(Index) = OldValeurDepot
                    chkDepot.Checked = OldValeurDepot
                Else
                    'Rendre utiliser, variable as controlId, eventControl as boolean, index as integer, utiliserControl as boolean
                    RendreUtilisable(ControleID.Depot, InfoDonnees.Depot_Cond(Index), Index, False)
                End If

                ' Toggling the variable deposit sets the fourth argument for the five fixed terms
                ' to the variable deposit's state.
                If Index = 6 Then
                    'Dans le cas du CP (var), activer la rente brute.
                    For i As Integer = 1 To 5
                        RendreUtilisable(ControleID.Depot, InfoDonnees.Depot_Cond(i), i, InfoDonnees.Depot_Cond(6))
                    Next
                End If
        End Select
    End Sub
    Private Function CalculerDepotTot(Optional FaireCalculRente As Boolean = False) As Boolean
        'Retourne True si le montant requiert une cotation du siège social.

        'Additionne les dépots et les enregistrent dans la variable Total.
        Dim SiegeSocial As Boolean = False
        ' When the variable deposit is checked, the total is that amount alone and the five terms
        ' are ignored. Otherwise it is the sum of the checked terms, e.g. terms 1 and 3 at 10 000
        ' and 25 000 give 35 000.
        If InfoDonnees.Depot_Cond(6) = True Then    'Var
            InfoDonnees.DepotTot = InfoDonnees.Depot_Mont(6)
        Else
            'Calculer les dépôts.
            InfoDonnees.DepotTot = CType(IIf(InfoDonnees.Depot_Cond(1) = True, InfoDonnees.Depot_Mont(1), 0), Long) +
                                 CType(IIf(InfoDonnees.Depot_Cond(2) = True, InfoDonnees.Depot_Mont(2), 0), Long) +
                                 CType(IIf(InfoDonnees.Depot_Cond(3) = True, InfoDonnees.Depot_Mont(3), 0), Long) +
                                 CType(IIf(InfoDonnees.Depot_Cond(4) = True, InfoDonnees.Depot_Mont(4), 0), Long) +
                                 CType(IIf(InfoDonnees.Depot_Cond(5) = True, InfoDonnees.Depot_Mont(5), 0), Long)
        End If

        'Valider si besoin du siège social.
        If InfoDonnees.DepotTot > InfoTaux.BandeFin And [Interne] = False Then
            MsgBox("Un montant supérieur à " & FaireFormatTextBox(InfoTaux.BandeFin, True, 0, False) & " requiert une cotation du siège social.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            SiegeSocial = True
        End If

        ' The displayed total and the band rates are refreshed only for fixed terms, so checking
        ' the variable deposit leaves them as they were.
        If InfoDonnees.Depot_Cond(6) = False Then
            txtDepotTot.Text = FaireFormatTextBox(InfoDonnees.DepotTot, True, 0, False)
            AjusteTaux(InfoDonnees.DepotTot)
        End If

        'Faire le calcul pour la rente default.
        If FaireCalculRente = True Then VerifRenteMinMax()
        Return (SiegeSocial)
    End Function
    Private Sub VerifRenteMinMax()
        Dim MinMax As ResultatPourMenu = CalculerRente(True)

        'Vérif que s'il y a un min et max, vérifier si la rente respecte ce min/max.
        If InfoDonnees.TypeVers = TypeVersID.Specifie Then
            'Si respecte pas, FaireFormat.
            If InfoDonnees.Rente < MinMax.Minimum Then
                'Rente inférieur au minimum.
                MsgBox("Le versement demandé est inférieur au minimum.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                InfoDonnees.Rente = MinMax.Minimum
                txtRenteBrute.Text = FaireFormatTextBox(InfoDonnees.Rente, True, 2, False)
                txtRenteBrute.Focus()
            ElseIf InfoDonnees.Rente > MinMax.Maximum And InfoDonnees.TypeProduit = TypeProduitID.FRV Then
                'Rente supérieur au maximum.
                MsgBox("Le versement demandé est supérieur au maximum.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                InfoDonnees.Rente = MinMax.Maximum
                txtRenteBrute.Text = FaireFormatTextBox(InfoDonnees.Rente, True, 2, False)
                txtRenteBrute.Focus()
            ElseIf InfoDonnees.Rente > InfoDonnees.DepotTot Then
                'Rente supérieur au montant accumulé.
                MsgBox("Le versement demandé est supérieur à la valeur totale des dépôts.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                InfoDonnees.Rente = InfoDonnees.DepotTot
                txtRenteBrute.Text = FaireFormatTextBox(InfoDonnees.Rente, True, 2, False)
                txtRenteBrute.Focus()
            End If
        End If
    End Sub
    Private Sub AjusteTaux(ByVal Bande As Long)   'Fonction qui ajuste le taux selon le montant du dépôt
        Dim AjustementTaux As Decimal
        Select Case Bande
            ' Each band runs from its start up to one below the next band's start. For example,
            ' with Bande1 at 100 000 and Bande2 at 250 000, a total of 150 000 adds TauxBande1. A
            ' total below BandeDebut or above 10 000 000 matches no case and leaves the adjustment
            ' at 0.
            Case InfoTaux.BandeDebut To InfoTaux.Bande1 - 1      'Bande0
                AjustementTaux = 0
            Case InfoTaux.Bande1 To InfoTaux.Bande2 - 1           'Bande1
                AjustementTaux = InfoTaux.TauxBande1
            Case InfoTaux.Bande2 To InfoTaux.Bande3 - 1           'Bande2
                AjustementTaux = InfoTaux.TauxBande2
            Case InfoTaux.Bande3 To InfoTaux.Bande4 - 1           'Bande3
                AjustementTaux = InfoTaux.TauxBande3
            Case InfoTaux.Bande4 To InfoTaux.BandeFin       'Bande4
                AjustementTaux = InfoTaux.TauxBande4
            ' BandeFin itself is already caught by the Bande4 case, and totals above it up to 10
            ' 000 000 keep the Bande4 rate.
            Case InfoTaux.BandeFin To 10000000   'Ici, cas où supérieur à la bande4
                AjustementTaux = InfoTaux.TauxBande4
        End Select

        ' Only the five fixed terms get the band adjustment; Depot_Int(6) stays at the rate
        ' entered in txtTauxVar.
        InfoDonnees.Depot_Int(1) = InfoTaux.Taux1 + AjustementTaux
        InfoDonnees.Depot_Int(2) = InfoTaux.Taux2 + AjustementTaux
        InfoDonnees.Depot_Int(3) = InfoTaux.Taux3 + AjustementTaux
        InfoDonnees.Depot_Int(4) = InfoTaux.Taux4 + AjustementTaux
        InfoDonnees.Depot_Int(5) = InfoTaux.Taux5 + AjustementTaux
    End Sub
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txt1an.Enter, txt2ans.Enter, txt3ans.Enter, txt4ans.Enter, txt5ans.Enter, txt6Var.Enter, txtRenteBrute.Enter, txtTauxVar.Enter, txtIndex.Enter
        'Lors de l'ajout du focus sur un TextBox, enlève le formatage du montant pour pouvoir modifier le montant.
        If enCours Then Exit Sub

        'Récupère les informations passées.
        Dim txtDepot As TextBox = CType(sender, TextBox)
        Dim NomTxt As String = txtDepot.Name
        Dim Index As Integer = 0 'Ne peut pas initialiser avec InfoDonnees.Depot_Mont(Index) = 0, car certains controles n'ont pas de montant associer (ex. txtRenteBrute)

        'Puisqu'ajout du focus, enlever formattage du montant.
        Select Case NomTxt
            Case "txtRenteBrute"
                ' A read-only payment box keeps its formatted text.
                If Not txtDepot.ReadOnly Then txtDepot.Text = FaireFormatTextBox(InfoDonnees.Rente, False, 2, False)
            Case "txtTauxVar"
                ' Rates are stored as fractions and edited as percentages, so 0.0525 is shown as
                ' 5.25.
                txtDepot.Text = FaireFormatTextBox((InfoDonnees.Depot_Int(6) * 100), False, 2, False)
            Case "txtIndex"
                txtDepot.Text = FaireFormatTextBox((InfoDonnees.PourcIndex * 100), False, 2, False)
            ' Only numbered deposit boxes may reach this branch; txtNom and txtNomConj are left
            ' out of this handler because their names hold no digit.
            Case Else
                'Obtient l'index du montant.
                Index = CInt(NomTxt.Substring(3, 1))
                txtDepot.Text = FaireFormatTextBox(InfoDonnees.Depot_Mont(Index), False, 0, False)
        End Select
    End Sub
#Disable Warning IDE0060 ' Supprimer le paramètre inutilisé
    Private Sub ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSexe.SelectedIndexChanged, cboProv.SelectedIndexChanged, cboSexeConj.SelectedIndexChanged, cboTypeProduit.SelectedIndexChanged, cboTypeVers.SelectedIndexChanged, cboFrequence.SelectedIndexChanged
#Enable Warning IDE0060 ' Supprimer le paramètre inutilisé
        'Lors de la sélection d'un comboBox, mise à jour de la variable associée.
        'Dans le cas où le type de produit ou de versements est changer alors il s'agit d'un changement au niveau des versements et l'interface doit être adapté en conséquence.

        If enCours Then Exit Sub
        'Récupère le text du control associé au combobox cliquer.
        Dim cboInfo As ComboBox = CType(sender, ComboBox)
        Dim cboTxt As String = cboInfo.Name

        'Mettre à jour le montant entré.
        Select Case cboTxt
            Case "cboSexe"
                ' SelectedIndex is cast straight to the enum, so each combo box's item order must
                ' match its enum values.
                InfoDonnees.Sexe = CType(cboInfo.SelectedIndex, SexeID)
            Case "cboProv"
                InfoDonnees.Prov = CType(cboInfo.SelectedIndex, ProvID)
            Case "cboSexeConj"
                InfoDonnees.SexeConj = CType(cboInfo.SelectedIndex, SexeID)
            Case "cboTypeProduit" 'Production / FRV

                InfoDonnees.TypeProduit = CType(cboInfo.SelectedIndex, TypeProduitID)
                'Rendre utilisable FRR Production.
                RendreUtilisable(ControleID.TypeVers, InfoDonnees.TypeProduit = TypeProduitID.FRV, 0, False) 'Passer True
                RendreUtilisable(ControleID.Rente, InfoDonnees.TypeVers = TypeVersID.Specifie, 0, False) 'Passer True
                RendreUtilisable(ControleID.Index, InfoDonnees.TypeVers = TypeVersID.Specifie, 0, False)         'Passer True
                ' The indexation rate needs both a specified payment and the index box checked.
                RendreUtilisable(ControleID.Taux_Index, InfoDonnees.TypeVers = TypeVersID.Specifie And InfoDonnees.Index = True, 0, False)
                'Faire le calcul de la rente puisque la variable de calcul est changer.
                CalculerRente(True)
            Case "cboFrequence"
                InfoDonnees.Frequence = CType(cboInfo.SelectedIndex, FrequenceID)
                ' When the date needs adjusting, focus moves to the date picker so the user sees
                ' the change.
                If AjusteDateVersement(True) = True Then
                    dtpDateVers.Focus()
                End If
                'Faire le calcul de la rente puisque la variable de calcul est changer.
                CalculerRente(True)

                ' Every frequency other than monthly is labelled as annual.
                If InfoDonnees.Frequence = FrequenceID.Mensuelle Then
                    lblRenteBrute.Text = "Versement brut mensuel"
                Else
                    lblRenteBrute.Text = "Versement brut annuel"
                End If

            Case "cboTypeVers" 'Rente Min / Rente Spéc
                InfoDonnees.TypeVers = CType(cboInfo.SelectedIndex, TypeVersID)
                'Rendre utilisable description.
                RendreUtilisable(ControleID.Rente, InfoDonnees.TypeVers = TypeVersID.Specifie, 0, False)
                RendreUtilisable(ControleID.Index, InfoDonnees.TypeVers = TypeVersID.Specifie, 0, False)         'Passer True
                RendreUtilisable(ControleID.Taux_Index, InfoDonnees.TypeVers = TypeVersID.Specifie And InfoDonnees.Index = True, 0, False)
                'Faire le calcul de la rente puisque la variable de calcul est changer.
                CalculerRente(True)
        End Select
    End Sub
End Class
