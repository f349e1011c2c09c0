Public NotInheritable Class frmAPropos


    Private Sub frmAPropos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Set the title of the form.

        Dim dpi As Integer = frmMenu.DPI(frmMenu.LOGPIXELSX)
        If dpi <> 0 Then
            For i As Integer = 0 To Me.Controls.Count - 1
                Me.Controls(i).Font = New Font(Me.Controls(i).Font.FontFamily, Me.Controls(i).Font.Size - (Me.Controls(i).Font.Size / dpi * (dpi - frmMenu.SmallFont)))
            Next
        End If


        Me.Text = "À Propos ..."
        Me.LabelProductName.Text = "Logiciel de cotation de BRIMETRO/FRV"
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString(3)) & " (Avril 2015)"
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = "FensaLio"
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
