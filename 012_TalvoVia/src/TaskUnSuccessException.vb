''' <summary>
''' Defines the exception family for unit tasks. TaskUnSuccessException carries a message given by
''' the caller, and three subclasses each fix their own message: an insert error, an unmet stock
''' condition or an invalid task. Callers can catch the base type or any one of these cases.
''' </summary>
Public Class TaskUnSuccessInsertError
    Inherits TaskUnSuccessException

    Public Sub New()
        MyBase.New("Erreur lors de l'insertion des données.")
    End Sub

End Class

Public Class TaskUnSuccessEnoughStock
    Inherits TaskUnSuccessException

    Public Sub New()
        MyBase.New("Condition de stock pour cette tache unitaire non remplie.")
    End Sub

End Class

Public Class TaskUnSuccessNotAvailable
    Inherits TaskUnSuccessException

    Public Sub New()
        MyBase.New("Tache unitaire invalide")
    End Sub

End Class

''' --------------------------------------------------------------------------------
''' <summary>
''' Exception customisée pour la gestion de tache.
''' </summary>
''' <history>
''' 	21/09/2007	Créé
''' </history>
''' --------------------------------------------------------------------------------
<Serializable()> Public Class TaskUnSuccessException
    Inherits System.Exception

    ''' <summary>
    ''' This is the only constructor, so every subclass must pass a message, which goes straight to
    ''' System.Exception.
    ''' </summary>
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

End Class
