' Picks the default interface language before normal startup continues, overwriting the stored
' setting only while it still holds 2.
Namespace My
    Partial Class MyApplication

        Protected Overrides Function OnStartup(eventArgs As ApplicationServices.StartupEventArgs) As Boolean
            'Mettre la langue par défaut au lancement de l'application
            Dim defaultLangue As Int32
            Dim l = Globalization.CultureInfo.CurrentUICulture.EnglishName.Substring(0, 2)
            ' EnglishName "French (France)" gives "Fr" and language 0; any other prefix, such as
            ' "En" from "English (United States)", gives 1.
            If (l <> "Fr") Then defaultLangue = 1 Else defaultLangue = 0
            If (My.Settings.Langue = 2) Then My.Settings.Langue = defaultLangue

            Return MyBase.OnStartup(eventArgs)
        End Function

    End Class
End Namespace
