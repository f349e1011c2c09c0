Public Class frmCourtier
    Public Encours As Boolean = False

    Private Sub txtNom_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNom.Leave

        ' Mis à jour texte
        My.Settings.NomCourtier = Me.txtNom.Text

    End Sub

    ''' <summary>
    ''' Strips the mask literals and turns unfilled positions into zeros; (123)456-7890 becomes
    ''' 1234567890, which needs a Long.
    ''' </summary>
    Private Sub txtTel_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTel.Leave

        ' Convertir texte
        Dim strTel As String : strTel = Me.txtTel.Text
        strTel = strTel.Replace("(", "")
        strTel = strTel.Replace(")", "")
        strTel = strTel.Replace("-", "")
        strTel = strTel.Replace(" ", "0")
        Dim numTel As Long : numTel = CLng(strTel)

        ' Mise à jour réglages
        My.Settings.TelCourtier = numTel

    End Sub

    Private Sub frmCourtier_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Convertir texte
        Dim strTel As String : strTel = Me.txtTel.Text
        strTel = strTel.Replace("(", "")
        strTel = strTel.Replace(")", "")
        strTel = strTel.Replace("-", "")
        strTel = strTel.Replace(" ", "0")
        Dim numTel As Long : numTel = CLng(strTel)

        ' Validations
        If Not strTel.Length = 10 And Not numTel = 0 Then
            MsgBox("Le format du numéro de téléphone n'est pas adéquat.", MsgBoxStyle.Exclamation, Me.Text)
            e.Cancel = True
        Else

            ' Mis à jour texte
            My.Settings.TelCourtier = numTel
            My.Settings.NomCourtier = Me.txtNom.Text

            ' Activer la forme du menu lorsque la forme enfant est fermée
            frmMenu.Enabled = True

        End If


    End Sub

    Private Sub frmCourtier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Ajuster le format des polices pour les écrans 125% et 150% et 175% et 200%
        Dim dpi As Integer
        dpi = frmMenu.DPI(frmMenu.LOGPIXELSX)
        If dpi <> 0 Then
            Dim index As Integer
            For index = 0 To Me.Controls.Count - 1
                ' Scales each font by 96/dpi: at 120, size 8.25 becomes 8.25 - 8.25/120*24 =
                ' 6.6.
                Me.Controls(index).Font = New Font(Me.Controls(index).Font.FontFamily, Me.Controls(index).Font.Size - Me.Controls(index).Font.Size / dpi * (dpi - frmMenu.SmallFont))
            Next
        End If

        ' Affichage informations
        Me.txtNom.Text = My.Settings.NomCourtier
        ' A stored zero shows as an empty field rather than a row of zeros.
        Me.txtTel.Text = IIf(My.Settings.TelCourtier = 0, "", My.Settings.TelCourtier).ToString

    End Sub
End Class
