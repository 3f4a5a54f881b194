''' données à envoyer au client à la mise à jour
<Serializable>
Public Class CServerMessageData

    ''' <summary>
    ''' getMessages only delivers messages in the Valid state. Invalid_deactivate means the stored
    ''' session id is 0 or null. Invalid_usurped means it holds another id.
    ''' </summary>
    Public Enum eSessionState
        Valid
        Invalid_deactivate
        Invalid_usurped
        ' Names read by the client (CServerChecker).
        sesExpired = Invalid_deactivate
        sesUsurped = Invalid_usurped
    End Enum

    '''État de validité de la session
    Private m_isSessionValide As eSessionState = eSessionState.Valid
    '''Les messages à traiter par le client
    Private m_messages As List(Of sMessage) = New List(Of sMessage)

    ''' Information sur le client permettant
    ''' - de savoir si la session est toujours valide
    '''
    Public Property IsSessionValide() As eSessionState
        Get
            Return m_isSessionValide
        End Get
        Set(ByVal Value As eSessionState)
            m_isSessionValide = Value
        End Set
    End Property

    ''' <summary>
    ''' This must be serializable too, since the message list is serialized with the class.
    ''' </summary>
    <Serializable>
    Public Structure sMessage
        Dim message As String
        Dim sender As String
        Dim [date] As Date
    End Structure

    ''' Messages à traiter par le client
    '''
    Public Property Messages() As List(Of sMessage)
        Get
            Return m_messages
        End Get
        Set(ByVal value As List(Of sMessage))
            m_messages = value
        End Set
    End Property

End Class
