' Fills a receipt form from one of three sources (a client exchange request, a repair request or a
' supplier order), and handles the results of the order, store and alternate-PN list dialogs. Each
' create method follows the same path. It empties the FPS_RECEIPT_Sheet1 grid, fetches lines from
' webReceipt and appends them to Reception.Lignes, and displays them. It then loads the source's
' header into Commande and copies the forwarder, criticality and site from it into Reception and
' the combos. Grid rows map to Reception.Lignes through the hidden SAVE_FPS_COL_RECEIPT_INDEX
' column, which the dialog handlers rely on. ChargementEnCours is held True while the form is
' filled programmatically, and Changement is set afterwards.
Imports TalvoVia.CGlobalReceipt
Imports TalvoVia.RSReceiptSplit
Imports SPM_DBUpdater.RecoverDTS
Partial Public Class FRM_RECEIPT
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements IDoc

#Region "Déclarations"

#End Region

    ''' <summary>
    ''' Builds the receipt from a client exchange request: numero goes to TBX_RRQ and idExc is
    ''' stored as Reception.IDExc_CmdClient before any lines are fetched, because the fetch reads it
    ''' back from Reception.
    ''' </summary>
    Public Sub CreateRF_FromExcClient(ByVal numero As String, ByVal idExc As Integer)
        Dim NewRow() As TalvoVia.CLigneReceipt
        Dim i As Integer
        Dim Idx As Integer

        ' Stays True for the whole load, including the error path; it is reset only after the Try
        ' block.
        ChargementEnCours = True
        setRFType(ReceiptType.ExchangeClient, True)
        TBX_RRQ.Text = numero

        'Liaison avec la demande d'exchange
        Reception.IDExc_CmdClient = idExc

        Try
            'supprimer les lignes les unes après les autres
            If Not Reception.Lignes Is Nothing Then
                ' RowCount is read once when the loop starts, and only rows that LigneGroupe
                ' reports as non-group rows go through SupprimerLigneReception.
                For i = 0 To FPS_RECEIPT_Sheet1.RowCount - 1
                    If LigneGroupe(i, FPS_RECEIPT_Sheet1) = False Then
                        SupprimerLigneReception(FPS_RECEIPT_Sheet1, i)
                    End If
                Next i
            End If
            ' Emptying the grid drops group rows and anything left by the per-row deletion, so
            ' InitConstantes and the display below start from an empty sheet.
            FPS_RECEIPT_Sheet1.RowCount = 0
            InitConstantes()

            'Récupère les lignes de la demande d'exchange
            NewRow = webReceipt.getInfosLigneFromExcClient(Reception.IDExc_CmdClient, "RECEIPT_PN", User.IDUser)
            If Not NewRow Is Nothing Then
                If Reception.Lignes Is Nothing Then
                    Idx = 0
                Else
                    ' Existing entries are kept and the fetched lines are appended after them.
                    Idx = Reception.Lignes.GetUpperBound(0) + 1
                End If
                ' Example: with 5 existing lines (upper bound 4) and 3 fetched (upper bound 2),
                ' Idx is 5, the array is resized to upper bound 7 and the fetched lines land at
                ' indexes 5 to 7.
                ReDim Preserve Reception.Lignes(Idx + NewRow.GetUpperBound(0))
                NewRow.CopyTo(Reception.Lignes, Idx)
                NewRow = Nothing

                'Affichage
                AfficheLignes(True, 0, Nothing)
            End If

            ' Fills Commande, whose forwarder, criticality and site are copied into Reception just
            ' below, so these copies must stay after this call.
            GetExcClientInfos()

            'Transitaire
            Reception.IDTransitaire = Commande.idTransitaire
            ' Unlike the priority and site combos, the forwarder is set straight through
            ' SelectedValue, with no search and no fallback to an empty selection.
            CBX_FORWARDAGENT.SelectedValue = Reception.IDTransitaire

            'Criticité
            Reception.IDCriticite = Commande.IDCriticite
            ' The Integer id is used as a Boolean here, so a criticality of zero skips the search
            ' and leaves the combo's current selection untouched.
            If Reception.IDCriticite Then
                ' Each item is selected in turn until SelectedValue equals the wanted id. If none
                ' matches, the selection is cleared. Every intermediate selection happens
                ' while ChargementEnCours is True.
                For Each o As Object In CBX_PRIORITYLEVEL.Items
                    CBX_PRIORITYLEVEL.SelectedItem = o
                    If CBX_PRIORITYLEVEL.SelectedValue = Reception.IDCriticite Then Exit For
                Next
                If CBX_PRIORITYLEVEL.SelectedValue <> Reception.IDCriticite Then CBX_PRIORITYLEVEL.SelectedIndex = -1
            End If

            'Site
            Reception.IDSite = Commande.IDSite
            ' Same rule as for criticality: a zero site id skips the search; otherwise a site not
            ' found in CBX_SITE leaves the combo with no selection.
            If Reception.IDSite Then
                For Each o As Object In CBX_SITE.Items
                    CBX_SITE.SelectedItem = o
                    If CBX_SITE.SelectedValue = Reception.IDSite Then Exit For
                Next
                If CBX_SITE.SelectedValue <> Reception.IDSite Then CBX_SITE.SelectedIndex = -1
            End If

            UpdateMenuContextAdd()
        Catch ex As Exception
            ' Any failure in clearing, fetching or filling the combos ends up here; whatever was
            ' already copied or selected before the failure stays in place.
            Dim frmErr As New FRM_Erreur(ressource.GetString("Error_GettingReceiptInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
            frmErr.ShowDialog()
            frmErr.Dispose()
        End Try

        'Fin du chargement
        ChargementEnCours = False
        ' Set whether or not the Try block failed, so the form counts as modified after every
        ' call.
        Changement = True
    End Sub

    ''' <summary>
    ''' Same sequence as CreateRF_FromExcClient, but the receipt is typed as a repair request,
    ''' linked through Reception.IDRep_CmdClient, and its lines and header come from the repair
    ''' request.
    ''' </summary>
    Public Sub CreateRF_FromRepReq(ByVal numero As String, ByVal idReq As Integer)
        Dim NewRow() As TalvoVia.CLigneReceipt
        Dim i As Integer
        Dim Idx As Integer

        ChargementEnCours = True
        setRFType(ReceiptType.RepairReq, True)
        TBX_RRQ.Text = numero

        'Liaison avec la demande de réparation
        Reception.IDRep_CmdClient = idReq

        Try
            'supprimer les lignes les unes après les autres
            If Not Reception.Lignes Is Nothing Then
                For i = 0 To FPS_RECEIPT_Sheet1.RowCount - 1
                    If LigneGroupe(i, FPS_RECEIPT_Sheet1) = False Then
                        SupprimerLigneReception(FPS_RECEIPT_Sheet1, i)
                    End If
                Next i
            End If
            FPS_RECEIPT_Sheet1.RowCount = 0
            InitConstantes()

            'Récupère les lignes de la demande de réparation
            NewRow = webReceipt.getInfosLigneFromRepReq(Reception.IDRep_CmdClient, "RECEIPT_PN", User.IDUser)
            If Not NewRow Is Nothing Then
                If Reception.Lignes Is Nothing Then
                    Idx = 0
                Else
                    Idx = Reception.Lignes.GetUpperBound(0) + 1
                End If
                ReDim Preserve Reception.Lignes(Idx + NewRow.GetUpperBound(0))
                NewRow.CopyTo(Reception.Lignes, Idx)
                NewRow = Nothing

                'Affichage
                AfficheLignes(True, 0, Nothing)
            End If

            ' Fills Commande for the repair request; the forwarder, criticality and site copies
            ' below depend on it.
            GetRepReqInfos()

            'Transitaire
            Reception.IDTransitaire = Commande.idTransitaire
            CBX_FORWARDAGENT.SelectedValue = Reception.IDTransitaire

            'Criticité
            Reception.IDCriticite = Commande.IDCriticite
            If Reception.IDCriticite Then
                For Each o As Object In CBX_PRIORITYLEVEL.Items
                    CBX_PRIORITYLEVEL.SelectedItem = o
                    If CBX_PRIORITYLEVEL.SelectedValue = Reception.IDCriticite Then Exit For
                Next
                If CBX_PRIORITYLEVEL.SelectedValue <> Reception.IDCriticite Then CBX_PRIORITYLEVEL.SelectedIndex = -1
            End If

            'Site
            Reception.IDSite = Commande.IDSite
            If Reception.IDSite Then
                For Each o As Object In CBX_SITE.Items
                    CBX_SITE.SelectedItem = o
                    If CBX_SITE.SelectedValue = Reception.IDSite Then Exit For
                Next
                If CBX_SITE.SelectedValue <> Reception.IDSite Then CBX_SITE.SelectedIndex = -1
            End If

            UpdateMenuContextAdd()
        Catch ex As Exception
            Dim frmErr As New FRM_Erreur(ressource.GetString("Error_GettingReceiptInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
            frmErr.ShowDialog()
            frmErr.Dispose()
        End Try

        'Fin du chargement
        ChargementEnCours = False
        Changement = True
    End Sub

    ''' <summary>
    ''' Builds the receipt from a supplier order. Unlike the other two create methods, it does not
    ''' call setRFType and writes the number to TBX_ORDER. It also reads the physical reception date
    ''' and re-initialises the document number.
    ''' </summary>
    Public Sub CreateRF_FromPO(ByVal numero As String, ByVal idPO As Integer)
        Dim NewRow() As TalvoVia.CLigneReceipt
        Dim i As Integer
        Dim Idx As Integer
        Dim d As Date

        ChargementEnCours = True
        TBX_ORDER.Text = numero

        'Liaison avec la commande fournisseur
        Reception.IDCmdFournisseur = idPO

        Try
            If Not Reception.Lignes Is Nothing Then
                For i = 0 To FPS_RECEIPT_Sheet1.RowCount - 1
                    If LigneGroupe(i, FPS_RECEIPT_Sheet1) = False Then
                        SupprimerLigneReception(FPS_RECEIPT_Sheet1, i)
                    End If
                Next i
            End If
            FPS_RECEIPT_Sheet1.RowCount = 0
            InitConstantes()

            'Récupère les lignes de la commande fournisseur
            NewRow = webReceipt.getInfosLignes(Reception.IDCmdFournisseur, "RECEIPT_PN", User.IDUser)
            ' The physical date lookup sits inside this block, so it only runs when the order
            ' returned lines.
            If Not NewRow Is Nothing Then
                'Calcul la position en sauvegardant les lignes existantes
                If Reception.Lignes Is Nothing Then
                    Idx = 0
                Else
                    Idx = Reception.Lignes.GetUpperBound(0) + 1
                End If
                ReDim Preserve Reception.Lignes(Idx + NewRow.GetUpperBound(0))
                NewRow.CopyTo(Reception.Lignes, Idx)
                NewRow = Nothing

                'Affichage
                AfficheLignes(True, 0, Nothing)

                'Récupère la date de reception du DO
                d = SPM_Core.Module1.rs_Receipt.getPhysicallyDate(idPO)
                ' CDate(Nothing) is the default Date value, so when getPhysicallyDate returns that
                ' default the picker is neither checked nor changed.
                If Not d = CDate(Nothing) Then
                    dtp_physically.Checked = True
                    dtp_physically.Value = d
                End If
            End If

            ' Fills Commande for the order; it runs after the lines are displayed and before the
            ' forwarder, criticality and site copies that read it.
            GetPOInfos()

            'Transitaire
            Reception.IDTransitaire = Commande.idTransitaire
            CBX_FORWARDAGENT.SelectedValue = Reception.IDTransitaire

            'Criticité
            Reception.IDCriticite = Commande.IDCriticite
            If Reception.IDCriticite Then
                For Each o As Object In CBX_PRIORITYLEVEL.Items
                    CBX_PRIORITYLEVEL.SelectedItem = o
                    If CBX_PRIORITYLEVEL.SelectedValue = Reception.IDCriticite Then Exit For
                Next
                If CBX_PRIORITYLEVEL.SelectedValue <> Reception.IDCriticite Then CBX_PRIORITYLEVEL.SelectedIndex = -1
            End If

            'Site
            Reception.IDSite = Commande.IDSite
            If Reception.IDSite Then
                For Each o As Object In CBX_SITE.Items
                    CBX_SITE.SelectedItem = o
                    If CBX_SITE.SelectedValue = Reception.IDSite Then Exit For
                Next
                If CBX_SITE.SelectedValue <> Reception.IDSite Then CBX_SITE.SelectedIndex = -1
            End If

            ' Runs just before InitDocNumber, so the number currently shown in TBX_NUMBER is the
            ' one passed to tryToAnnuleResa with the receipt's IDFormat.
            webDocType.tryToAnnuleResa(Reception.IDFormat, TBX_NUMBER.Text, 0)
            InitDocNumber()

            UpdateMenuContextAdd()

        Catch ex As Exception
            Dim frmErr As New FRM_Erreur(ressource.GetString("Error_GettingReceiptInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
            frmErr.ShowDialog()
            frmErr.Dispose()
        End Try

        'Fin du chargement
        ChargementEnCours = False
        Changement = True
    End Sub

#Region "Fonctions de traitement des retours des listes"


    ''' <summary>
    ''' Traitement de la selection d'une commande fournisseur
    ''' </summary>
    Private Sub FRM_LISTE_PO_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        Dim d As TalvoVia.dts_listeCmdFour.TBL_VLIST_CMDFOURRow

        ' Only an OK close rebuilds the receipt; any other result leaves the form as it was.
        If CType(sender, FRM_NewList).DialogResult = Windows.Forms.DialogResult.OK Then
            ' The selected row is cast to the order list row type, so the list must have been
            ' bound to TBL_VLIST_CMDFOUR; its NUMDOC and IDCMDFOUR become the number and id passed
            ' to CreateRF_FromPO.
            d = CType(CType(sender, FRM_NewList).SelectedRow, TalvoVia.dts_listeCmdFour.TBL_VLIST_CMDFOURRow)
            CreateRF_FromPO(d.NUMDOC, d.IDCMDFOUR)
        End If
    End Sub



    ''' <summary>
    ''' Traitement de la selection d'un magasin et d'un emplacement
    ''' </summary>
    Private Sub FRM_SELECT_STORE_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim Resultat As ArrayList
        Dim rang As Integer

        ' Nothing happens when the list returns no selection. Only the first selected entry is
        ' used, read as [IDDepot, IDLocalisation, depot name, location name] by position.
        Resultat = CType(sender, FRM_Liste).GetSelectedID
        If Not Resultat Is Nothing Then
            ' The grid and the line object for the active row are both updated while the flag is
            ' up.
            ChargementEnCours = True
            'on recupère le rang de la ligne en cours
            rang = CInt(FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, SAVE_FPS_COL_RECEIPT_INDEX).Value)

            'Affichage
            FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, SAVE_FPS_COL_RECEIPT_STORE).Value = Resultat(0)(2)
            ' The grid shows the names (positions 2 and 3), while the line keeps both the ids and
            ' the names below.
            FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, SAVE_FPS_COL_RECEIPT_LOCATION).Value = Resultat(0)(3)

            ' rang comes from the hidden index column of the active row, so it is a
            ' Reception.Lignes index and not a grid row number.
            Reception.Lignes(rang).IDDepot = Resultat(0)(0)
            Reception.Lignes(rang).IDLocalisation = Resultat(0)(1)
            Reception.Lignes(rang).Depot = Resultat(0)(2)
            Reception.Lignes(rang).Localisation = Resultat(0)(3)

            'on indique que la ligne en cours a changée (pas vu pour l'instant)
            EtatsLignes(CInt(FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, SAVE_FPS_COL_RECEIPT_INDEX).Value)) = Etat.Change
            ' The line was also flagged as Etat.Change just above through the same index column,
            ' which marks it as changed.
            ChargementEnCours = False
            Changement = True
        End If
    End Sub

    ''' <summary>
    ''' Traitement du retour de la fenetre de recherche de PN alternate
    ''' </summary>
    Private Sub FRM_SELECT_ALTERNATE_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim Resultat As ArrayList
        Dim indexLigneCourante As Integer
        Dim pn() As TalvoVia.CLigneReceipt
        Dim index As Integer
        Dim indexNvlLigne As Integer
        Dim idx As Integer
        Dim i As Integer
        Dim indexTmp As Integer
        Dim esplited As Boolean
        Dim Lprec As Integer

        ' Appends the first selected alternate PN as new receipt lines after the active line's
        ' entry. Reception.Lignes must already hold lines, since the resize below reads its upper
        ' bound.
        Resultat = CType(sender, FRM_Liste).GetSelectedID
        If Not Resultat Is Nothing Then
            ChargementEnCours = True
            Try

                'Récupère le dépôt de la ligne pn demandée
                If LigneGroupe(FPS_RECEIPT_Sheet1.ActiveRowIndex, FPS_RECEIPT_Sheet1) Then
                    ' On a group row, the line data is taken from the row just below it, the first
                    ' line of the group. indexLigneCourante holds that line's IDDepot, not an
                    ' index, and is passed to getPNInfos with the PN id.
                    indexLigneCourante = Reception.Lignes(CInt(FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex + 1, SAVE_FPS_COL_RECEIPT_INDEX).Value)).IDDepot
                Else
                    indexLigneCourante = Reception.Lignes(CInt(FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, SAVE_FPS_COL_RECEIPT_INDEX).Value)).IDDepot
                End If

                'Récupère les données des PN alternate sélectionnées
                pn = webReceipt.getPNInfos(New Integer() {Resultat(0)(0)}, indexLigneCourante)

                If Not pn Is Nothing Then
                    ' New lines start after the current last entry. Example: upper bound 6 and one
                    ' returned PN gives index 7 and a new upper bound of 7.
                    index = Reception.Lignes.GetUpperBound(0) + 1
                    ReDim Preserve Reception.Lignes(Reception.Lignes.GetUpperBound(0) + pn.GetUpperBound(0) + 1)
                    For i = 0 To pn.GetUpperBound(0)
                        indexNvlLigne = index + i
                        Reception.Lignes(indexNvlLigne) = New TalvoVia.CLigneReceipt
                        Reception.Lignes(indexNvlLigne).IDPN = pn(i).IDPN
                        Reception.Lignes(indexNvlLigne).PN = pn(i).PN
                        Reception.Lignes(indexNvlLigne).Description = pn(i).Description
                        Reception.Lignes(indexNvlLigne).IDLocalisation = pn(i).IDLocalisation
                        Reception.Lignes(indexNvlLigne).IDDepot = pn(i).IDDepot
                        Reception.Lignes(indexNvlLigne).Depot = pn(i).Depot
                        Reception.Lignes(indexNvlLigne).Localisation = pn(i).Localisation
                        Reception.Lignes(indexNvlLigne).Serialise = pn(i).Serialise
                        Reception.Lignes(indexNvlLigne).Caracteristiques = pn(i).Caracteristiques
                        Reception.Lignes(indexNvlLigne).UOM = pn(i).UOM
                        ' Price and currency are read from the active grid row, so a group row
                        ' supplies its own displayed values rather than those of the line below
                        ' it.
                        Reception.Lignes(indexNvlLigne).PrixUnitaire = FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, SAVE_FPS_COL_RECEIPT_UNITPRICE).Value
                        Reception.Lignes(indexNvlLigne).IDDevise = FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, SAVE_FPS_COL_RECEIPT_CURRENCY).Value

                        Reception.Lignes(indexNvlLigne).AMDT = pn(i).AMDT
                        Reception.Lignes(indexNvlLigne).CSN = pn(i).CSN
                        Reception.Lignes(indexNvlLigne).TSN = pn(i).TSN
                        Reception.Lignes(indexNvlLigne).CSO = pn(i).CSO
                        Reception.Lignes(indexNvlLigne).TSO = pn(i).TSO

                        'Récupère le PN(index dans le tableau de ligne) de la ligne groupée en cours
                        If LigneGroupe(FPS_RECEIPT_Sheet1.ActiveRowIndex, FPS_RECEIPT_Sheet1) = False Then
                            ' Same rule as for the depot: a group row defers to the row below it,
                            ' so idx is the Reception.Lignes index of the parent line whose links
                            ' and quantities are inherited.
                            idx = CInt(FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, SAVE_FPS_COL_RECEIPT_INDEX).Value)
                        Else
                            idx = CInt(FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex + 1, SAVE_FPS_COL_RECEIPT_INDEX).Value)
                        End If

                        ' The exchange and repair link ids come from the line at idx. The
                        ' order-line fields below come from the same line.
                        Reception.Lignes(indexNvlLigne).idExc_LgnCmdClient = Reception.Lignes(idx).idExc_LgnCmdClient
                        Reception.Lignes(indexNvlLigne).idRep_LgnCmdClient = Reception.Lignes(idx).idRep_LgnCmdClient
                        Reception.Lignes(indexNvlLigne).idExc_LgnCmdFour = Reception.Lignes(idx).idExc_LgnCmdFour
                        Reception.Lignes(indexNvlLigne).idRep_LgnCmdFour = Reception.Lignes(idx).idRep_LgnCmdFour

                        Reception.Lignes(indexNvlLigne).RangParent = Reception.Lignes(idx).Rang
                        Reception.Lignes(indexNvlLigne).IDLigneCmdFour = Reception.Lignes(idx).IDLigneCmdFour
                        Reception.Lignes(indexNvlLigne).QteCommandee = Reception.Lignes(idx).QteCommandee
                        Reception.Lignes(indexNvlLigne).QteRestante = Reception.Lignes(idx).QteRestante
                        Reception.Lignes(indexNvlLigne).IDConditionCommande = Reception.Lignes(idx).IDConditionCommande
                        Reception.Lignes(indexNvlLigne).IDConditionRecu = Reception.Lignes(idx).IDConditionRecu
                        Reception.Lignes(indexNvlLigne).NumeroCmdClient = Reception.Lignes(idx).NumeroCmdClient

                        ' Set True only when the parent's ordered unit is one of the new PN's UOM
                        ' entries.
                        Dim findIdUOM As Boolean = False
                        ' If the parent's ordered unit is one of the new PN's UOM entries, the
                        ' line takes the parent's ordered unit and receives in that same unit.
                        If Not Reception.Lignes(indexNvlLigne).UOM Is Nothing Then
                            For j As Integer = 0 To Reception.Lignes(indexNvlLigne).UOM.GetUpperBound(0)
                                If Reception.Lignes(indexNvlLigne).UOM(j).IDUOM = Reception.Lignes(idx).IDUOMCommande Then
                                    Reception.Lignes(indexNvlLigne).IDUOMCommande = Reception.Lignes(idx).IDUOMCommande
                                    Reception.Lignes(indexNvlLigne).IDUOMReception = Reception.Lignes(indexNvlLigne).IDUOMCommande
                                    findIdUOM = True
                                    Exit For
                                End If
                            Next
                        End If

                        ' Without a match, the ordered unit is cleared to 0 and reception defaults
                        ' to the PN's first UOM entry; when the PN has no UOM list, IDUOMReception
                        ' keeps the value the new CLigneReceipt started with.
                        If Not findIdUOM Then
                            Reception.Lignes(indexNvlLigne).IDUOMCommande = 0
                            If Not Reception.Lignes(indexNvlLigne).UOM Is Nothing Then
                                Reception.Lignes(indexNvlLigne).IDUOMReception = Reception.Lignes(indexNvlLigne).UOM(0).IDUOM
                            End If
                        End If

                        'Recherche la ligne parent à déplacer
                        Lprec = FPS_RECEIPT_Sheet1.ActiveRowIndex + 1
                        ' The walk starts on the row after the active one and stops at the end of
                        ' the grid or at the next main row that is not a split row. Example:
                        ' active row 3, rows 4 and 5 not main, row 6 main: Lprec stops at 6 and
                        ' row 5 is the last row walked.
                        esplited = False
                        indexTmp = i
                        While Lprec <> FPS_RECEIPT_Sheet1.RowCount AndAlso (Not LignePrincipale(Lprec, FPS_RECEIPT_Sheet1) OrElse LigneSplit(Lprec, FPS_RECEIPT_Sheet1))
                            ' Among the walked rows, the last interchange row that carries the
                            ' same IDPN wins, because indexTmp is overwritten on each match.
                            If LigneInterchange(Lprec, FPS_RECEIPT_Sheet1) AndAlso FPS_RECEIPT_Sheet1.Cells(Lprec, SAVE_FPS_COL_RECEIPT_IDPN).Value = Reception.Lignes(indexNvlLigne).IDPN Then
                                esplited = True
                                indexTmp = Lprec
                            End If
                            Lprec += 1
                        End While

                        ' The rank is one above either that matching interchange row or, when none
                        ' matched, the last row walked (Lprec - 1). In the example, the rank is
                        ' row 5's line rank + 1, or row 4's + 1 if row 4 is an interchange row
                        ' with this PN.
                        If esplited Then
                            Reception.Lignes(indexNvlLigne).Rang = Reception.Lignes(CInt(FPS_RECEIPT_Sheet1.Cells(indexTmp, SAVE_FPS_COL_RECEIPT_INDEX).Value)).Rang + 1
                        Else
                            Reception.Lignes(indexNvlLigne).Rang = Reception.Lignes(CInt(FPS_RECEIPT_Sheet1.Cells(Lprec - 1, SAVE_FPS_COL_RECEIPT_INDEX).Value)).Rang + 1
                        End If
                        ' Incremented once per appended line.
                        RangNouvelleLigne += 1
                    Next i

                    'Affichage
                    AfficheLignes(True, index, Nothing)
                    ' Changement is set only when getPNInfos returned lines; a Nothing result
                    ' leaves the form flag unchanged.
                    Changement = True
                End If
            Catch ex As Exception
                Dim frmErr As New FRM_Erreur(ressource.GetString("Error_GettingPNInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
                frmErr.ShowDialog()
                frmErr.Dispose()
            End Try
            ' Reset after the Try block, so a failed lookup does not leave the form in loading
            ' mode.
            ChargementEnCours = False
        End If
    End Sub

#End Region

End Class
