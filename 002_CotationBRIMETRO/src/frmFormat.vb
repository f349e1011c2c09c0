''' <summary>
''' Lets the user choose the decimal symbol, digit grouping, date format and currency format, plus a
''' report-cover option, and saves each choice straight to My.Settings. Load fills the combo boxes
''' and restores the saved values while encours is raised, so the change handlers do nothing during
''' setup. After that, each combo change is checked, stored, and passed to MettreFormat with the
''' data given through RemplirInfoDonnees, and then the sample amount and today's date are redrawn.
''' </summary>
Public Class frmFormat

    ''' <summary>
    ''' Raised while the form changes its own controls, so the handlers return without saving or
    ''' reformatting.
    ''' </summary>
    Dim encours As Boolean
    ''' <summary>
    ''' Sample amount shown in currency format as a preview.
    ''' </summary>
    Dim chiffre As Decimal = 123456789.12D
    Dim InfoDonnees As Donnees
    Public Sub RemplirInfoDonnees(Info)
        InfoDonnees = Info
    End Sub

    Private Sub ComboBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboGroupement.SelectedValueChanged, cboDecimal.SelectedValueChanged, cboDate.SelectedValueChanged, cboDollar.SelectedValueChanged
        If encours Then Exit Sub
        Dim cbo As ComboBox = CType(sender, ComboBox)
        Dim val As Integer
        Dim info As String = cbo.Name

        Select Case info
            Case "cboDecimal"
                val = cbo.SelectedValue
                ' Decimal code 0 and grouping code 1 are treated as a clash, so the choice is
                ' refused and the combo is set back to the saved value; encours stops that reset
                ' from re-entering this handler.
                If (val = 0 And My.Settings.InfoGroupement = 1) Then
                    MsgBox("Le symbole de groupement des chiffres doit être différent du symbole de décimal.", MsgBoxStyle.Exclamation)
                    encours = True
                    cboDecimal.SelectedValue = My.Settings.InfoDecimal
                    encours = False
                Else
                    My.Settings.InfoDecimal = val
                End If

            Case "cboGroupement"
                val = cbo.SelectedValue
                ' Mirror of the decimal check, so the clash is caught whichever combo changes.
                If (val = 1 And My.Settings.InfoDecimal = 0) Then
                    MsgBox("Le symbole de groupement des chiffres doit être différent du symbole de décimal.", MsgBoxStyle.Exclamation)
                    encours = True
                    cboGroupement.SelectedValue = My.Settings.InfoGroupement
                    encours = False
                Else
                    My.Settings.InfoGroupement = val
                End If
        
            Case "cboDate"
                val = cbo.SelectedValue
                My.Settings.InfoDate = val

            Case "cboDollar"
                val=cbo.SelectedValue
                My.Settings.InfoDollar = val

        End Select


        ' Runs even after a refused choice; the samples then read the current thread culture's
        ' NumberFormat.
        MettreFormat(InfoDonnees)

        txtChiffre.Text = chiffre.ToString("C", System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat)
        txtDate.Text = FormatDateTime(Now, DateFormat.ShortDate)

    End Sub

    Private Sub Format_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' A zero dpi skips scaling. Otherwise the new size is size × SmallFont / dpi, e.g. 12 × 96
        ' / 120 = 9.6.
        Dim dpi As Integer = frmMenu.DPI(frmMenu.LOGPIXELSX)
        If dpi Then
            Dim f As Font
            Dim i As Integer
            Dim j As Integer
            i = Me.Controls.Count - 1

            For j = 0 To i
                ' Only the form's direct child controls are resized.
                f = New Font(Me.Controls(j).Font.FontFamily, Me.Controls(j).Font.Size - Me.Controls(j).Font.Size / dpi * (dpi - frmMenu.SmallFont))
                Me.Controls(j).Font = f

            Next
        End If

        ' Setting DataSource and SelectedValue fires SelectedValueChanged, which must not save or
        ' format here.
        encours = True

        'Symboles décimaux
        cboDecimal.ValueMember = "CodeID"
        cboDecimal.DisplayMember = "Nom"
        cboDecimal.DataSource = LoadCbo(ControleID.FormatDecimal, 0)
        cboDecimal.SelectedValue = My.Settings.InfoDecimal

        'Symbole de groupement
        cboGroupement.ValueMember = "CodeID"
        cboGroupement.DisplayMember = "Nom"
        cboGroupement.DataSource = LoadCbo(ControleID.FormatGroupement, 0)
        cboGroupement.SelectedValue = My.Settings.InfoGroupement

        'Format de la date
        cboDate.ValueMember = "CodeID"
        cboDate.DisplayMember = "Nom"
        cboDate.DataSource = LoadCbo(ControleID.FormatDate, 0)
        cboDate.SelectedValue = My.Settings.InfoDate

        'Format Monétaire
        cboDollar.ValueMember = "CodeID"
        cboDollar.DisplayMember = "Nom"
        cboDollar.DataSource = LoadCbo(ControleID.FormatDollar, 0)
        cboDollar.SelectedValue = My.Settings.InfoDollar

        'Couverture du rapport
        chkCouvRapport.Checked = My.Settings.CouvRapport


        encours = False

        txtChiffre.Text = chiffre.ToString("C", System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat)
        txtDate.Text = FormatDateTime(Now, DateFormat.ShortDate)

    End Sub

    Private Sub chkCouvRapport_CheckedChanged(sender As Object, e As EventArgs) Handles chkCouvRapport.CheckedChanged
        ' Ignores the initial Checked assignment made during load.
        If encours Then Exit Sub
        My.Settings.CouvRapport = chkCouvRapport.Checked
    End Sub
End Class
