''' <summary> Classe Recherche. </summary>
''' <remarks> moteur de recherche commun au diverses recherches de l'appli.
''' </remarks>
Partial Public Class C_Rech ' version #009

    ''' <summary>
    ''' Declaring this private constructor removes the default public one, so only code inside
    ''' the class can create instances.
    ''' </summary>
    Private Sub New()
    End Sub
End Class
