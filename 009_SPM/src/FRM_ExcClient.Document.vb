Partial Public Class FRM_ExcClient

    ''' <summary>
    ''' Lecture d'un échange existant (appelée par CDocMDI.open avant l'affichage) ; la stratégie
    ''' suit son type d'échange.
    ''' </summary>
    Protected Overrides Sub loadDocument(ByVal id As Integer)
        m_exc = rs_ExchangeClient.loadDocument(id, Module1.User.IDUser)
        m_strat = CExcClient_Strategy.getStrategyByIDExcType(Me)
    End Sub

    ''' <summary>
    ''' Affiche les frais du document ; la boîte reçoit le gestionnaire de frais s'il lui manque
    ''' (comme setFrais de FRM_ExcFour).
    ''' </summary>
    Private Sub setFrais()
        tbx_frais.Frais = m_exc.FraisManager.Frais
        If Not m_exc.FraisManager Is Nothing Then
            If tbx_frais.FraisManager Is Nothing Then
                tbx_frais.FraisManager = m_exc.FraisManager
            End If
        End If
    End Sub

    ''' <summary>
    ''' Contrôle des champs obligatoires selon la stratégie du type d'échange (pour Usr_Exc_Status_STOCK).
    ''' </summary>
    Public Function verifChamps() As CDocMDI.eResultatValidation
        Return m_strat.verifChampsObligatoires()
    End Function

    ''' <summary>
    ''' La station de réparation choisie est le fournisseur de la ligne (IDTIERS_FOUR, que la
    ''' stratégie contrôle et réaffiche).
    ''' </summary>
    Private Sub repairStationChanged(ByVal idTiers As Integer)
        If m_exc.Ligne Is Nothing Then Exit Sub
        m_exc.Line.IDTIERS_FOUR = idTiers
    End Sub

End Class
