' Loads an order into this form and keeps its status in step with the screen. On load, the order
' is read through rs_ExchangeFour and a status is applied to it, and some bottom tabs are filled
' only once the status is far enough along. Doc.ChargementEnCours is held True while loading or
' closing, so tab handlers ignore the selection changes this causes. Status moves through
' setStatut, which writes IDSTATUT and STATUT on m_eo.CMD and sets which buttons and checkboxes
' are enabled. initStatut applies the loaded status and records it. Afterwards the two validation
' checkboxes call updateStatus, which picks the next status from the current IDSTATUT.
#Region " Imports "
Imports SPM.Outillage

Imports TalvoVia
Imports SPM_Core
Imports SPM_Core.CacheTools.Tiers
Imports SPM.CacheTools.Contacts
Imports SPM.CacheTools.User
Imports SPM.CacheTools.Products
Imports SPM.OutillageFunctions
Imports SPMStatus_Library.CStatuses
#End Region

Partial Public Class FRM_ExcFour
    Inherits CDocMDI

#Region "Cartouche"

    ''' <summary>
    ''' Raising the loading flag on the document and the price calculator makes handlers that check
    ''' Doc.ChargementEnCours, such as the tab selection handler, stop reacting while the controls
    ''' are torn down.
    ''' </summary>
    Private Sub FRM_ExcFour_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Doc.ChargementEnCours = True
        m_calcul.setChargementEnCours(True)
    End Sub

    ''' <summary>
    ''' The order of steps matters: controls are bound while Doc.ChargementEnCours is still set, and
    ''' the flag is cleared only before the price calculation is set up.
    ''' </summary>
    Private Sub FRM_ExcFour_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        loadSites()
        endEdit()
        ' Accepting the dataset's changes after loading the sites and ending edits makes the order
        ' start out unmodified.
        m_eo.Dataset.AcceptChanges()
        UsR_InvoiceAddress1.Type = CType(SPM.FRM_DocListe.ETypeNewList.EO, SPM.FRM_DocListe.ETypeNewList)
        UsR_DeliveryAddress1.Type = CType(SPM.FRM_DocListe.ETypeNewList.EO, SPM.FRM_DocListe.ETypeNewList)
        UsR_RepairAddress1.Type = CType(SPM.FRM_DocListe.ETypeNewList.EO, SPM.FRM_DocListe.ETypeNewList)
        UsR_Contact1.Type = CType(SPM.FRM_DocListe.ETypeNewList.EO, SPM.FRM_DocListe.ETypeNewList)
        UsR_Transitaire1.Type = CType(SPM.FRM_DocListe.ETypeNewList.EO, SPM.FRM_DocListe.ETypeNewList)
        ' The opening mode is read by the tab handler and by the delivery address step below.
        InitModeOuverture()
        TBT_Vendor.initControl(AddressOf vendorChanged, True, Nothing)
        initUserDoc()
        bindCombos()
        bindDoc()
        initDtp()
        initValidator()
        initCartouche()
        Bind_Site.ResetBindings(False)
        Doc.ChargementEnCours = False
        initCalculPrix()
        ' The calculator takes its VAT id from the combo, which bindCombos and bindDoc have filled
        ' by this point.
        m_calcul.IdTVA = CInt(cbx_tva.SelectedValue)
        ' The flag starts False, so it reports only changes made after loading.
        m_DSToCustomerChanged = False
        initBtnViewExc()


        ' Mise à jour de l'adresse de livraison
        updateDeliveryAddress()
        ' The site's address loaded for an opened order is accepted, as the order's own load is, so it does not start
        ' out as modified; a new order keeps it Added to be saved.
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then UsR_DeliveryAddress1.acceptChanges()
    End Sub

    ''' <summary>
    ''' Each address or contact tab is filled only when it is selected. A new order fills it from
    ''' the site or the vendor tiers, and an opened order fills it from the saved document.
    ''' </summary>
    Private Sub Tab_GeneralInfos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab_GeneralInfos.SelectedIndexChanged
        If Doc.ChargementEnCours Then Exit Sub

        If Tab_GeneralInfos.SelectedTab Is tab_InvoiceAddress Then
            If m_eo Is Nothing Then Exit Sub
            If Doc.ModeOuverture = SPM_Core.Module1.ModeOuverture.CREATION Then
                ' In creation there is no saved document yet, so the invoice address comes from
                ' the order's site.
                UsR_InvoiceAddress1.setByTiers(m_eo.CMD.IDSITE)
            Else
                UsR_InvoiceAddress1.setByCommande(m_eo.IDDocument, m_eo.CMD.IDSITE)
            End If

        ElseIf Tab_GeneralInfos.SelectedTab Is Tab_DeliveryAddress Then
            If m_eo Is Nothing Then Exit Sub
            If Doc.ModeOuverture = SPM_Core.Module1.ModeOuverture.CREATION Then
                ' Both opening modes refresh the delivery address the same way.
                updateDeliveryAddress()
            Else
                updateDeliveryAddress()
            End If
        ElseIf Tab_GeneralInfos.SelectedTab Is Tab_RepairAddress Then
            If m_eo Is Nothing Then Exit Sub
            If Doc.ModeOuverture = SPM_Core.Module1.ModeOuverture.CREATION Then
                ' A new order may not have a vendor yet, so the repair address is filled only once
                ' IDTIERS_FOUR is set.
                If Not m_eo.CMD.IsIDTIERS_FOURNull Then UsR_RepairAddress1.setByTiers(m_eo.CMD.IDTIERS_FOUR)
            Else
                UsR_RepairAddress1.setByTiers(m_eo.CMD.IDTIERS_FOUR)
            End If

        ElseIf Tab_GeneralInfos.SelectedTab Is Tab_Contact Then
            If m_eo Is Nothing Then Exit Sub
            If ModeOuverture = SPM_Core.Module1.ModeOuverture.CREATION Then
                If Not m_eo.CMD.IsIDTIERS_FOURNull Then UsR_Contact1.setByTiers(m_eo.CMD.IDTIERS_FOUR)
            Else
                ' An opened order reads its contact from the whole document object and not from
                ' the tiers.
                UsR_Contact1.setByDocument(m_eo)
            End If

        ElseIf Tab_GeneralInfos.SelectedTab Is Tab_Transitaire Then
            If m_eo Is Nothing Then Exit Sub
            If Doc.ModeOuverture = SPM_Core.Module1.ModeOuverture.CREATION Then
                UsR_Transitaire1.SetByTiers(m_eo.CMD.IDSITE)
            Else
                UsR_Transitaire1.SetByCommande(m_eo.IDDocument, m_eo.CMD.IDSITE)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Runs with the loading flag set, so the status checkboxes and tab handlers do not react while
    ''' the fields are filled.
    ''' </summary>
    Protected Overrides Sub loadDocument(ByVal id As Integer)
        Doc.ChargementEnCours = True

        initValidator()

        ' The current user's id is passed along with the document id when the order is loaded.
        m_eo = rs_ExchangeFour.loadDocument(id, Module1.User.IDUser)
        If Not m_eo.CMD.IsNUMDOCNull Then TBX_NUMBER.Text = m_eo.CMD.NUMDOC

        initDocument()

        ' IDSTATUT is cast to the status enum. initStatut records it as the loaded status, and
        ' setStatut later compares against that value.
        initStatut(CType(m_eo.CMD.IDSTATUT, Statut.EO))


        TBT_Vendor.initIdTiers(m_eo.CMD.IDTIERS_FOUR)
        ' Once an order is loaded, its vendor is shown but cannot be changed.
        TBT_Vendor.ReadOnly = True

        ' When the order row has an ID, the currency combo is disabled.
        If Not m_eo.CMD.IsIDNull Then CBX_CURRENCY.Enabled = False

        '--------------------------------------------------------------------'
        '   on desactive le cartouche central si aucune pn en ligne    '
        '--------------------------------------------------------------------'

        If CType(m_eo, CRepair(Of DTS_Exc_CmdFour, DTS_Exc_LgnCmdFour, DTS_Exc_CmdFour.TBL_EXC_CMDFOURRow, DTS_Exc_LgnCmdFour.TBL_EXC_LGNCMDFOURRow, DTS_Exc_ListeCmdFour, DTS_Exc_RFDN_CMDFOUR)).Ligne Is Nothing Then
            enableCartoucheCentral(False)
        End If

        ' setCertifs copies m_eo.Certif into the certificate box.
        setCertifs()

        updateOutlet(False)

        ' selon 1er onglet visible
        If tab_cartoucheBas.SelectedTab Is tab_history Then
            ' Only the bottom tab that is showing is loaded now, and it is forced so it reads
            ' fresh data. The other tab loads when it is selected.
            loadRFDNTab(True)
        ElseIf tab_cartoucheBas.SelectedTab Is tab_invoice Then
            loadInvoiceTab(True)
        End If

        initChkDS()

        ' Cleared again here, since filling the fields may have raised the flag.
        m_DSToCustomerChanged = False

        Doc.ChargementEnCours = False
    End Sub

    Private Sub setCertifs()

        tbx_certif.Certif = m_eo.Certif

    End Sub

#End Region ' Cartouche

#Region "onglets"

    ''' <summary>
    ''' RF/DN history is shown only once the order is past EN_COURS. For earlier statuses the method
    ''' returns and the grid stays empty.
    ''' </summary>
    Private Sub loadRFDNTab(Optional ByVal force As Boolean = False)
        If m_eo.CMD.IDSTATUT <= Statut.EO.EN_COURS Then
            Exit Sub
        End If


        ' The grid binder and selection manager are built only once. Building them forces a data
        ' load, so a first call without force still fills the grid.
        If m_gbRfDn Is Nothing Then
            Module1.DebutAttente()
            m_gbRfDn = New CGridBinderSPM(m_eo.SpiderGridIds.IdRFDNTab, grid_rfdn)
            m_sel = New CDatagridviewSelectionManager(grid_rfdn)
            Module1.FinAttente(False)
            force = True
        End If

        ' Example: if a later call has force False and the binder already exists, it returns
        ' without reloading. With force True, the list is read again and sorted by DATE in
        ' ascending order.
        If m_gbRfDn Is Nothing Or force Then

            m_gbRfDn.setDataSource(rs_ExchangeFour.getRFDNListe(m_eo.CMD.ID))

            grid_rfdn.Sort(grid_rfdn.Columns("DATE"), System.ComponentModel.ListSortDirection.Ascending)
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Invoices are listed only from EnAttenteDeReceptionClient onward. Unlike the RF/DN tab, the
    ''' binder and selection manager are rebuilt on every forced call.
    ''' </summary>
    Private Sub loadInvoiceTab(Optional ByVal force As Boolean = False)
        If m_eo.CMD.IDSTATUT < Statut.EO.EnAttenteDeReceptionClient Then
            Exit Sub
        End If
        If m_gbInvoice Is Nothing Or force Then
            Module1.DebutAttente()
            m_gbInvoice = New CGridBinderSPM(m_eo.SpiderGridIds.idInvoice, grid_invoices)
            m_selInvoice = New CDatagridviewSelectionManager(grid_invoices)
            Module1.FinAttente(False)

            Dim ds As DTS_Rep_Invoice = rs_ExchangeFour.getInvoices(m_eo.CMD.ID)

            Dim cdt As CDatasetTranslator = CDatasetTranslator.getInstance
            ' The STATUT column is translated before binding, so the grid shows the translated
            ' status text.
            Call cdt.translate(ds.TBL_VREP_FACTURECMDCLIENT, "STATUT")
            m_gbInvoice.setDataSource(ds)


        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Once DSTOCUSTOMER is True, the checkbox is disabled.
    ''' </summary>
    Private Sub initChkDS()
        chk_DSToCustomer.Enabled = Not m_eo.CMD.DSTOCUSTOMER
    End Sub

#End Region

#Region "Statut"

    ''' <summary>
    ''' The handlers are detached first, so setting Checked below does not call updateStatus while
    ''' the status is applied from the loaded value.
    ''' </summary>
    Private Sub initStatut(ByVal s As Statut.EO)
        RemoveHandler CHB_WAITINGVALIDATION.CheckedChanged, AddressOf updateStatus
        RemoveHandler CHB_VALIDATED.CheckedChanged, AddressOf updateStatus

        ' The row state is saved here because setStatut writes IDSTATUT and STATUT. If the row was
        ' Unchanged before, its changes are accepted at the end, so that writing the status does
        ' not mark a loaded order as modified.
        Dim rs As DataRowState = m_eo.CMD.RowState
        ' Saved before any status is written. setStatut reads it to decide whether the create RF
        ' and create DN buttons are enabled.
        m_modifiedBeforeUpdate = m_eo.isModified

        m_idStatutLoaded = CType(s, Integer)

        setStatut(s)

        Select Case s
            ' Any status from VALIDE onward shows both validation steps as done.
            Case Is >= Statut.EO.VALIDE
                CHB_VALIDATED.Checked = True
                CHB_WAITINGVALIDATION.Checked = True
        End Select

        'Impossible de passer à l'etape de synthese si on n'est pas en validation
        Select Case s
            Case Statut.EO.EN_CREATION
                CHB_VALIDATED.Enabled = False

            Case Statut.EO.ATTENTE_VALIDATION
                CHB_WAITINGVALIDATION.Checked = True

            Case Statut.EO.VALIDE
                ' A loaded VALIDE order moves straight to EN_ENVOI. Example: loaded VALIDE gives
                ' m_idStatutLoaded VALIDE, ticks both boxes, then setStatut(EN_ENVOI) writes
                ' EN_ENVOI and enables btn_send.
                setStatut(Statut.EO.EN_ENVOI)

            Case Statut.EO.EN_ENVOI
                setStatut(Statut.EO.EN_ENVOI)

            Case Statut.EO.EN_COURS
                setStatut(Statut.EO.EN_COURS)


            Case Statut.EO.CLOTURE_SOLDE
                setStatut(Statut.EO.CLOTURE_SOLDE)

            Case Statut.EO.CLOTURE_NON_SOLDE
                setStatut(Statut.EO.CLOTURE_NON_SOLDE)


            Case Statut.EO.FACTURE
                setStatut(s)

            Case Statut.EO.CLOTURE_SOLDE_AVOIR
                setStatut(s)



            Case Else
                ' Statuses not listed here stop the load with an exception.
                Throw New Exception("FRM_ExchangeOrder.initStatut : type de statut '" & s.ToString & "' non géré.")
        End Select

        setBtnChoosePnInViewMode()

        If rs = DataRowState.Unchanged Then m_eo.CMD.AcceptChanges()

        AddHandler CHB_WAITINGVALIDATION.CheckedChanged, AddressOf updateStatus
        AddHandler CHB_VALIDATED.CheckedChanged, AddressOf updateStatus


    End Sub

    ''' <summary>
    ''' The PN button always shows the view icon with no text and stays enabled.
    ''' </summary>
    Private Sub setBtnChoosePnInViewMode()
        btn_choosepn.Text = ""
        btn_choosepn.Image = My.Resources.PN_VIEW
        btn_choosepn.Enabled = True

    End Sub

    ''' <summary>
    ''' Writes the status onto m_eo.CMD and sets which controls are enabled for it, comparing with
    ''' m_idStatutLoaded so that a user cannot move an order back before the status it was loaded
    ''' with.
    ''' </summary>
    Private Sub setStatut(ByVal s As Statut.EO, Optional ByVal init As Boolean = False)
        Dim orderTypeExists As Boolean = Not (m_eo.CMD.IsIDEXC_CMDCLIENTNull)
        Select Case s
            ' From VALIDE onward, meaning any status after it, neither validation checkbox can be
            ' changed.
            Case Is > Statut.EO.VALIDE
                CHB_WAITINGVALIDATION.Enabled = False
                CHB_VALIDATED.Enabled = False
        End Select

        'Impossible de passer à l'etape de synthese si on n'est pas en validation
        Select Case s
            Case Statut.EO.EN_CREATION
                ' Going back to creation is allowed only if the order was loaded at
                ' ATTENTE_VALIDATION or earlier.
                If m_idStatutLoaded <= Statut.EO.ATTENTE_VALIDATION Then
                    m_eo.CMD.IDSTATUT = Statut.EO.EN_CREATION
                    m_eo.CMD.STATUT = GetLocalStr("Status_InCreation")
                    CHB_WAITINGVALIDATION.Enabled = True
                    CHB_VALIDATED.Enabled = False
                End If

            Case Statut.EO.ATTENTE_VALIDATION

                If m_idStatutLoaded <= Statut.EO.ATTENTE_VALIDATION Then
                    m_eo.CMD.IDSTATUT = Statut.EO.ATTENTE_VALIDATION
                    m_eo.CMD.STATUT = GetLocalStr("Status_WaitingValidation")
                    ' Going back to waiting clears the user who validated, so a later validation
                    ' records a new one.
                    m_eo.CMD.SetIDUSER_STATUTNull()
                    CHB_VALIDATED.Enabled = True
                    ' Example: if the order was loaded at ATTENTE_VALIDATION, the result is False,
                    ' so the waiting box stays locked and only validation can change.
                    CHB_WAITINGVALIDATION.Enabled = m_idStatutLoaded < Statut.EO.ATTENTE_VALIDATION
                End If

            Case Statut.EO.VALIDE

                m_eo.CMD.IDSTATUT = CInt(Statut.EO.VALIDE)
                m_eo.CMD.STATUT = GetLocalStr("Status_Validated")
                CHB_WAITINGVALIDATION.Enabled = False
                CHB_VALIDATED.Enabled = m_idStatutLoaded < Statut.EO.VALIDE

                'niveau user
                If m_eo.CMD.IsIDUSER_STATUTNull Then
                    With m_eo.CMD
                        .IDUSER_STATUT = User.IDUser
                        .user_statut = User.Prenom & " " & User.Nom
                    End With
                End If

            Case Statut.EO.EN_ENVOI
                m_eo.CMD.IDSTATUT = CInt(Statut.EO.EN_ENVOI)
                m_eo.CMD.STATUT = GetLocalStr("Status_WaitingForSendToVendor")
                btn_send.Enabled = True
            Case Statut.EO.EN_COURS

                ' RF creation is offered only when the order had no pending changes when its
                ' status was applied.
                btn_createRF.Enabled = Not m_modifiedBeforeUpdate

                m_eo.CMD.IDSTATUT = Statut.EO.EN_COURS
                m_eo.CMD.STATUT = GetLocalStr("Status_InProgressWaitingReceipt")
                'modification statut controle ack recu
                btn_send.Enabled = m_idStatutLoaded < Statut.EO.EN_COURS

                ' The receipt checkbox stays enabled until ACKRECEIVED is set and True.
                chb_ackReceived.Enabled = Not (Not m_eo.CMD.IsACKRECEIVEDNull AndAlso m_eo.CMD.ACKRECEIVED)


            Case Statut.EO.CLOTURE_SOLDE
                btn_createRF.Enabled = False
                m_eo.CMD.IDSTATUT = Statut.EO.CLOTURE_SOLDE
                m_eo.CMD.STATUT = GetLocalStr("Status_WaitingForCustomerReceipt")
                chb_ackReceived.Enabled = m_eo.CMD.IsACKRECEIVEDNull
            Case Statut.EO.CLOTURE_NON_SOLDE
                btn_createDN.Enabled = Not m_modifiedBeforeUpdate
                ' This case changes only the STATUT text and leaves IDSTATUT as it was.
                m_eo.CMD.STATUT = GetLocalStr("Status_InProgressWaitingDelivery")
                chb_ackReceived.Enabled = m_eo.CMD.IsACKRECEIVEDNull
            Case Statut.EO.FACTURE
                chb_ackReceived.Enabled = m_idStatutLoaded < Statut.EO.FACTURE
                btn_createDN.Enabled = False
                m_eo.CMD.IDSTATUT = Statut.EO.FACTURE
                m_eo.CMD.STATUT = GetLocalStr("Status_ClosedSettled")
                chb_ackReceived.Enabled = m_eo.CMD.IsACKRECEIVEDNull
            Case Statut.EO.CLOTURE_SOLDE_AVOIR
                btn_createRF.Enabled = False
                m_eo.CMD.STATUT = GetLocalStr("Status_ClosedNoSettled")
            Case Else
                Throw New Exception("FRM_RepairOrder.setStatut : type '" & s.ToString & "' non géré")
        End Select

        ' Refreshes the bound controls so they show the new STATUT, unless the binding is
        ' suspended.
        If Not Bind_cmd.IsBindingSuspended Then Bind_cmd.ResetBindings(False)
    End Sub

    ''' <summary>
    ''' Called when either validation checkbox changes after initStatut has attached it. The next
    ''' status is picked from the current IDSTATUT together with the states of the two checkboxes.
    ''' </summary>
    Private Sub updateStatus(ByVal sender As Object, ByVal e As EventArgs) Handles CHB_VALIDATED.CheckedChanged, CHB_WAITINGVALIDATION.CheckedChanged
        Select Case CType(m_eo.CMD.IDSTATUT, Statut.EO)

            Case Statut.EO.EN_CREATION
                ' The creation status is applied again first, so unticking both boxes leaves the
                ' order in creation.
                setStatut(Statut.EO.EN_CREATION)
                If CHB_WAITINGVALIDATION.Checked Then
                    setStatut(Statut.EO.ATTENTE_VALIDATION)
                End If

            Case Statut.EO.ATTENTE_VALIDATION
                If CHB_VALIDATED.Checked Then
                    setStatut(Statut.EO.VALIDE)

                ElseIf Not CHB_WAITINGVALIDATION.Checked Then
                    setStatut(Statut.EO.EN_CREATION)
                End If

            Case Statut.EO.VALIDE
                If Not CHB_VALIDATED.Checked Then
                    setStatut(Statut.EO.ATTENTE_VALIDATION)
                End If

            Case Statut.EO.EN_ENVOI
                ' Chooses between EN_COURS and EN_ENVOI based on the order's current IDSTATUT.
                If m_eo.CMD.IDSTATUT >= Statut.EO.EN_COURS Then

                    setStatut(Statut.EO.EN_COURS)

                Else
                    setStatut(Statut.EO.EN_ENVOI)
                End If

            Case Statut.EO.FACTURE
                setStatut(Statut.EO.FACTURE)

            Case Else
                ' Any status not listed here raises an exception when a validation checkbox
                ' changes.
                Throw New Exception("FRM_ExcFour.updateStatut : type '" & CType(m_eo.CMD.IDSTATUT, Statut.EO).ToString & "' non géré")
        End Select

    End Sub

#End Region

End Class
