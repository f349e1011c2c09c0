Namespace NouveauDateTimePicker

    ''' <summary>
    ''' Le sélecteur de date du programme. Son format personnalisé part de la date courte de la
    ''' culture, que Windows affiche quand aucun format n'est donné.
    ''' </summary>
    Public Class DateTimePicker
        Inherits System.Windows.Forms.DateTimePicker

        Public Sub New()
            CustomFormat = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
        End Sub
    End Class

End Namespace
