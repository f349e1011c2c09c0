' Prints a report from the toolbar or menu print command after checking that at least one deposit
' is entered. The handler fills the shared data and rate objects and runs the buyback calculation.
' It then builds the master report, hands its document to a viewer and prints it, advancing a
' progress bar; any exception is shown in a message box.
Imports CotationBRIMETRO.MenuManager
Imports DataDynamics.ActiveReports.Viewer
Imports DataDynamics.ActiveReports

Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

#Region "Page jauge"

#Region "Impression"


    Private Sub tlbImprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlbImprimer.Click, smImprimer.Click
        Try
            lblNom.Focus()

            ' True means printing is blocked, and the handler returns before changing the cursor
            ' or progress bar.
            If VerifFinal() Then Exit Sub

            ProgBarRapport.Value = 10
            Me.Cursor = Cursors.AppStarting

            Dim Rapport As New RapportMaster
            Dim Visionneur As New Viewer
            Visionneur.Document = Rapport.Document

            ProgBarRapport.Value = 20


            ' Runs before Rapport.Run, so the buyback amounts are computed before the report is
            ' built, from the data and rates handed to the reports.
            MettreInfo(InfoDonnees, InfoTaux)
            CalculManager.Rachat(InfoDonnees, False)

            ProgBarRapport.Value = 40


            Rapport.Run(True)
            Me.Cursor = Cursors.Default


            Visionneur.Document.Print(True, True)
            ProgBarRapport.Value = 100

            ' Resetting right after reaching 100 clears the bar for the next print.
            ProgBarRapport.Value = 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' Only the cursor is restored; the progress bar keeps the last value reached.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when printing must stop, for example when the total deposit is 0.
    ''' </summary>
    Private Function VerifFinal() As Boolean
        Dim Bloque As Boolean = False

        If InfoDonnees.DepotTot = 0 Then
            MsgBox("Veuillez spécifier au moins un dépôt.", MsgBoxStyle.Exclamation)
            Bloque = True
        End If

        Return Bloque
    End Function

#End Region

#End Region

End Class
