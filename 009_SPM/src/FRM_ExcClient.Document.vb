Partial Public Class FRM_ExcClient

    ''' <summary>
    ''' Lecture d'un échange existant (appelée par CDocMDI.open avant l'affichage) ; la stratégie
    ''' suit son type d'échange.
    ''' </summary>
    Protected Overrides Sub loadDocument(ByVal id As Integer)
        m_exc = rs_ExchangeClient.loadDocument(id, Module1.User.IDUser)
        If Not m_exc.CMD.IsNUMDOCNull Then TBX_NUMBER.Text = m_exc.CMD.NUMDOC
        m_strat = CExcClient_Strategy.getStrategyByIDExcType(Me)
    End Sub

    ''' <summary>
    ''' Affiche les frais du document ; la boîte reçoit le gestionnaire de frais s'il lui manque
    ''' (comme setFrais de FRM_ExcFour).
    ''' </summary>
    Private Sub setFrais()
        If Not m_exc.FraisManager Is Nothing Then
            tbx_frais.Frais = m_exc.FraisManager.Frais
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

#Region "Membres du document (CDocMDI)"

    ''' <summary>
    ''' Les champs obligatoires sont ceux de la stratégie du type d'échange (comme verifChamps).
    ''' </summary>
    Protected Overrides Function verifChampsObligatoires() As eResultatValidation
        Return m_strat.verifChampsObligatoires()
    End Function

    ''' <summary>
    ''' Envoi au serveur des parties modifiées de l'échange (sur le modèle de save de FRM_ExcFour),
    ''' puis reprise des identifiants qu'il a donnés.
    ''' </summary>
    Protected Overrides Function save() As Boolean
        DebutAttente()
        Me.Validate()
        Bind_Line.EndEdit()
        Bind_Cmd.EndEdit()
        Dim exc2 As CExcClient = m_exc.Clone()
        exc2.FraisManager = m_exc.FraisManager.getObjectToSave
        If ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation AndAlso m_exc.CMD.RowState <> DataRowState.Added Then
            m_exc.Dataset.AcceptChanges()
            m_exc.CMD.SetAdded()
        End If
        exc2.Dataset = CType(m_exc.Dataset.GetChanges(), DTS_Exc_CmdClient)
        exc2.Contacts = UsR_Contact1.getData.GetChanges()
        If m_exc.Ligne IsNot Nothing Then exc2.Ligne = CType(m_exc.Ligne.GetChanges, DTS_Exc_LgnCmdClient)

        Dim ret As CSaveReturn = rs_ExchangeClient.save(exc2, User.IDUser)
        m_exc.IDDocument = PeldeRex.CIDAffecter.ReAffect(m_exc.Dataset.TBL_EXC_CMDCLIENT, m_exc.IDDocument, ret.idCmd)
        m_exc.CMD.ID = m_exc.IDDocument
        Me.Id = m_exc.IDDocument
        If m_exc.Ligne IsNot Nothing Then PeldeRex.CIDAffecter.ReAffect(m_exc.Ligne.TBL_EXC_LGNCMDCLIENT, ret.idLgns, m_exc.SpiderGridIds.IdLignes)
        m_exc.acceptChanges()
        UsR_Transitaire1.acceptChanges()
        UsR_Transitaire1.reinitModified()
        ModeOuverture = SPM_Core.Module1.ModeOuverture.Modification
        TBT_Customer.ReadOnly = True
        BTN_NUMBER.Enabled = False
        FinAttente(False)
        Return True
    End Function

    ''' <summary>
    ''' Un échange sans ligne prend sa référence dans la liste des PN du site (comme la demande de réparation).
    ''' </summary>
    Private Sub choosePN()
        Dim frm As New FRM_Liste(New FRM_Liste.Liste With {.TypeListe = FRM_Liste.TypeListe.ListePN}, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, CInt(CBX_SITE.SelectedValue), False)
        frm.MdiParent = m_MDI
        frm.FenetreParent = Me
        AddHandler frm.BoutonSelectClick, AddressOf FRM_LISTE_PN_Select
        frm.Open()
    End Sub

    Private Sub FRM_LISTE_PN_Select(ByVal sender As Object)
        Dim selection As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If selection Is Nothing OrElse selection.Count = 0 Then Exit Sub
        m_exc.Ligne = New DTS_Exc_LgnCmdClient
        Dim line As DTS_Exc_LgnCmdClient.TBL_EXC_LGNCMDCLIENTRow = m_exc.Ligne.TBL_EXC_LGNCMDCLIENT.NewTBL_EXC_LGNCMDCLIENTRow
        line.IDREF = CInt(selection(0)(0))
        line.PN = CStr(selection(0)(2))
        line.DESCRIPTION = CStr(selection(0)(3))
        line.EXCHANGERATEDATE = Date.Today
        m_exc.Ligne.TBL_EXC_LGNCMDCLIENT.AddTBL_EXC_LGNCMDCLIENTRow(line)
        Bind_Line.DataSource = m_exc.Line.Table
        Bind_Line.ResetBindings(False)
        enableCartoucheCentral(True)
    End Sub

#End Region

End Class
