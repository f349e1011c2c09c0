Namespace NouveauDateTimePicker

    ''' <summary>
    ''' Le sélecteur de date du programme.
    ''' </summary>
    Public Class DateTimePicker
        Inherits System.Windows.Forms.DateTimePicker
    End Class

End Namespace
