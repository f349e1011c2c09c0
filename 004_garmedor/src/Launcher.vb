''' <summary>
''' Base des launchers qui démarrent le programme d'un composant.
''' </summary>
Public MustInherit Class Launcher

    ''' <summary>
    ''' Démarre le programme.
    ''' </summary>
    Public MustOverride Sub launch()

End Class
