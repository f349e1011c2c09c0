''' <summary>
''' Types de setup connus d'un SetupProfile.
''' </summary>
Public Enum SetupType
    undefined
    msi
    sfxZip
    wise
End Enum
