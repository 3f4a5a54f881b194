''' <summary>
''' Controle permettant l'affichage et la saisie des informations de livraison (Adresse, contact, etc.)
''' </summary>
Public Class USR_DeliveryAddress

    Private m_isModified As Boolean
    Private m_isLoaded As Boolean
    Private m_idTiers As Integer
    Private m_type As FRM_DocListe.ETypeNewList

    Public Property Type() As FRM_DocListe.ETypeNewList
        Get
            Return m_type
        End Get
        Set(ByVal value As FRM_DocListe.ETypeNewList)
            m_type = value
        End Set
    End Property

    ''' <summary>
    ''' Affichage des infos coordonnees par rapport à un tiers.
    ''' </summary>
    ''' <param name="idTiers">L'ID du tiers</param>
    ''' <remarks>Ne charge pas les infos pour un tiers déjà sélectionné.</remarks>
    Public Sub setByTiers(ByVal idTiers As Integer)
        ' This ID is also set by setByCommande, so the same customer is not reloaded after a
        ' document load.
        If m_idTiers = idTiers Then Return
        m_idTiers = idTiers
        DebutAttente()
        Dim dts As TalvoVia.DTS_CoordLivraison
        dts = webCustomer.getInfosDiversClientAsDTS_CoordLivraison(idTiers)

        Bind_Address.DataSource = dts
        If Not Bind_Address.Current Is Nothing Then
            ' Rows loaded for a customer come back Unchanged, so they are marked Added here.
            ' Without this, GetChanges in getSelectedAddressDTS would return Nothing and the
            ' address would not be saved for the document.
            For Each row As TalvoVia.DTS_CoordLivraison.TBL_InfoLivraisonRow In CType(Bind_Address.DataSource, TalvoVia.DTS_CoordLivraison).TBL_InfoLivraison.Rows
                row.SetAdded()
            Next
            ' Refreshes the bound text boxes after the row states change; False means the schema
            ' did not change.
            Bind_Address.ResetBindings(False)
        End If
        FinAttente(False)
        m_isLoaded = True
    End Sub

    ''' <summary>
    ''' Indique si les informations ont été chargées.
    ''' </summary>
    ''' <returns>Etat informations chargés</returns>
    Public Function isLoaded() As Boolean
        Return m_isLoaded
    End Function

    ''' <summary>
    ''' Indique si les informations sont modifiées
    ''' </summary>
    ''' <returns>Etat modifications</returns>
    Public Function isModified() As Boolean
        Return m_isModified
    End Function

    ''' <summary>
    ''' Réinitialisation de l'état de modifications
    ''' </summary>
    Private Sub reinitModified()
        m_isModified = False
    End Sub

    ''' <summary>
    ''' Chargement des informations par rapport à un document.
    ''' </summary>
    ''' <param name="idCmd">ID document</param>
    Public Sub setByCommande(ByVal idCmd As Integer, Optional ByVal idTiers As Integer = 0)
        ' The customer ID is stored before the loaded check so the address button still works
        ' after a document has been loaded. Once loaded, later calls do not reload.
        m_idTiers = idTiers
        If isLoaded() Then Return
        DebutAttente()
        Bind_Address.DataSource = getCoordFromIDDocument(m_type, idCmd)
        m_isLoaded = True
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Chargement des informations par rapport à un document.
    ''' </summary>
    ''' <param name="idCmd">ID du document</param>
    ''' <param name="type">Le type de document</param>
    Public Overridable Function getCoordFromIDDocument(ByVal type As FRM_DocListe.ETypeNewList, ByVal idcmd As Integer) As TalvoVia.DTS_CoordLivraison
        Select Case type
            Case FRM_DocListe.ETypeNewList.REPAIR_CMD_FOUR
                Return SPM_Core.Module1.rs_RepairCmdFour.getCoordLivraison(idcmd)
            Case FRM_DocListe.ETypeNewList.REPAIR_REQ
                Return SPM_Core.Module1.rs_RepairReq.getCoordLivraison(idcmd)
            Case FRM_DocListe.ETypeNewList.EXCHANGE_CLIENT
                Return SPM_Core.Module1.rs_ExchangeClient.getCoordLivraison(idcmd)
            Case FRM_DocListe.ETypeNewList.EXCHANGE_CMD_FOUR
                Return SPM_Core.Module1.rs_ExchangeFour.getCoordLivraison(idcmd)
            Case FRM_DocListe.ETypeNewList.DELIVERY
                Return SPM_Core.Module1.rs_Delivery.getPKGCoordLivraison(idcmd)
            Case Else : Throw New Exception("USR_DeliveryAddress.getCoordFromIDDocument : type '" & type.ToString & "' non géré.")
        End Select
    End Function

    Private Sub btn_Outlet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Outlet.Click
        If m_idTiers > 0 Then
            Dim frmListe As FRM_Liste
            Dim params As FRM_Liste.ListeCoordTiers

            params.IDTiers = m_idTiers
            params.TypeCoord = getTypeCoord()
            frmListe = New FRM_Liste(params, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
            frmListe.MdiParent = m_MDI
            frmListe.FenetreParent = ParentForm
            frmListe.Open()

            ' setOutlet runs whenever the list form closes, with or without a selection.
            AddHandler frmListe.Closing, AddressOf setOutlet
        Else
            MessageBox.Show(ressource.GetString("Error_SelectCustomer"), ressource.GetString("Title_Requisition"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Derived controls can override this to list another kind of stored coordinates.
    ''' </summary>
    Protected Overridable Function getTypeCoord() As Char
        Return "L"c
    End Function

    Private Sub setOutlet(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim arrGetID As ArrayList

        arrGetID = CType(sender, FRM_Liste).GetSelectedID
        ' With no selection, the current address is kept. In single-select mode only the first ID
        ' is used.
        If arrGetID Is Nothing Then Return
        DebutAttente()
        Bind_Address.DataSource = webCoord.getInfosAsDTS_CoordLivraison(CInt(arrGetID(0)))
        ' This flag makes getSelectedAddressDTS return the whole replaced dataset instead of only
        ' its changes.
        m_isModified = True
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Retourne les coordonnées de livraison saisies en tant que ROW
    ''' </summary>
    ''' <returns>Une ligne de Coordonnée de livraison</returns>
    Public Function getSelectedAddress() As TalvoVia.DTS_CoordLivraison.TBL_InfoLivraisonRow
        Dim InfoLivraisonRow As TalvoVia.DTS_CoordLivraison.TBL_InfoLivraisonRow
        Bind_Address.EndEdit()
        Try
            ' Position is used as an index into the table rows, so the binding must not be sorted
            ' or filtered. Any failure is swallowed and the function returns Nothing, for example
            ' on an empty table where Position is -1.
            InfoLivraisonRow = CType(CType(Bind_Address.DataSource, TalvoVia.DTS_CoordLivraison).TBL_InfoLivraison.Rows(Bind_Address.Position), TalvoVia.DTS_CoordLivraison.TBL_InfoLivraisonRow)

            ' An Unchanged row is turned into Added so the caller saves it as a new row. Added or
            ' Modified rows keep their state.
            If InfoLivraisonRow.RowState = DataRowState.Unchanged Then
                InfoLivraisonRow.SetAdded()
            End If
            Return InfoLivraisonRow
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Retourne les coordonnées de livraison saisies en tant que DTS.
    ''' </summary>
    ''' <returns>Table de coordorrnée de livraison ou nothing si aucune modification</returns>
    Public Function getSelectedAddressDTS() As TalvoVia.DTS_CoordLivraison
        Bind_Address.EndEdit()
        If Not TypeOf Bind_Address.DataSource Is TalvoVia.DTS_CoordLivraison Then Return Nothing
        If m_isModified = True Then
            Return CType(Bind_Address.DataSource, TalvoVia.DTS_CoordLivraison)
        Else
            ' GetChanges returns Nothing when no row has changed.
            Return CType(CType(Bind_Address.DataSource, TalvoVia.DTS_CoordLivraison).GetChanges, TalvoVia.DTS_CoordLivraison)
        End If
    End Function

    ''' <summary>
    ''' Valide les modifications
    ''' </summary>
    Public Sub acceptChanges()
        Try
            ' Resets row states, so later GetChanges calls return Nothing. If this fails,
            ' m_isModified is left as it was.
            CType(Bind_Address.DataSource, TalvoVia.DTS_CoordLivraison).AcceptChanges()
            m_isModified = False
        Catch ex As Exception

        End Try
    End Sub


End Class
