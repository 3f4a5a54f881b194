' Manages how a customer record is saved from this MDI form, plus some helpers for address copies
' and forwarding-agent account display. EnregistreCustomer is the entry point: it snapshots the
' customer object, the state arrays (Etats*) and the grid index columns (Index*), drops unchanged
' child entries, and sends the customer to the web service through EnregistreClient. If the save
' fails, the three snapshots are written back so the form is as it was before the attempt. The
' Etats* arrays run parallel to the customer's CoordFact, CoordLiv, Contact and Transitaires
' arrays, and each grid's index column points into them. Every removal or addition must keep all
' three in step.
Imports System.Resources
Imports System.Text
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports SPM.Menus
Imports SPM.CacheTools

Partial Public Class FRM_CUSTOMER
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

    ''' <summary>
    ''' Attaches icons to the context menus of each grid tab and to the mail and web picture
    ''' controls through the menu extender.
    ''' </summary>
    Private Sub AfficheIcones()
        AjouteIcones(Me.CTXMNU_INVOICING, Me.MenuExtender1)
        AjouteIcones(Me.CTXMNU_DELIVERY, Me.MenuExtender1)
        AjouteIcones(Me.CTXMNU_CONTACT, Me.MenuExtender1)
        AjouteIcones(Me.CTXMNU_FORWARDAGENT, Me.MenuExtender1)
        AjouteIcones(Me.CTXMNU_QUOTATION, Me.MenuExtender1)
        AjouteIcones(Me.CTXMNU_REQUISITION, Me.MenuExtender1)
        AjouteIcones(Me.CTXMNU_INVOICE, Me.MenuExtender1)
        AjouteIcones(Me.PCT_MAIL)
        AjouteIcones(Me.PCT_WEB)
    End Sub

    ''' <summary>
    ''' Handler for the address list window: it copies the first selected address into a new,
    ''' unsaved invoicing address and opens it in an address form that is a child of this customer.
    ''' </summary>
    Private Sub DuplicateAddressToInvoicing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim liste As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        ' GetSelectedID returning Nothing means nothing was selected, and then nothing happens;
        ' only element 0 is used when several are selected.
        If liste IsNot Nothing Then
            Dim CoordDuplicate As CCoordonnees
            DebutAttente()
            ' coord starts as an empty instance, so if getInfo throws, the error is shown and the
            ' copy below is made from that empty object.
            Dim coord As New CCoordonnees
            Try
                coord = webCoord.getInfo(CInt(liste(0)))
            Catch ex As Exception
                Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.Error)
                FRM_Err.ShowDialog()
                FRM_Err.Dispose()
            End Try
            ' The wait state is ended before the address form opens, whether or not the lookup
            ' succeeded.
            FinAttente(False)
            ' A fresh object is filled field by field, so anything not assigned here, such as the
            ' site name, keeps its CCoordonnees default.
            CoordDuplicate = New CCoordonnees()
            CoordDuplicate.Adresse1 = coord.Adresse1
            CoordDuplicate.Adresse2 = coord.Adresse2
            CoordDuplicate.Adresse3 = coord.Adresse3
            CoordDuplicate.Fax = coord.Fax
            CoordDuplicate.IDDevise = coord.IDDevise
            CoordDuplicate.IDPays = coord.IDPays
            CoordDuplicate.IDTVA = coord.IDTVA
            CoordDuplicate.Mail = coord.Mail
            CoordDuplicate.Tel = coord.Tel
            CoordDuplicate.Ville = coord.Ville
            CoordDuplicate.Etat = coord.Etat
            CoordDuplicate.ZC = coord.ZC
            ' The type code "F" marks this copy as an invoicing address; the delivery variant sets
            ' "L".
            CoordDuplicate.Type = "F"
            ' Creation mode with ID -1 opens the copy as a new address, with a title built from
            ' the customer code and name.
            Dim frm_Address As New FRM_Address(SPM_Core.Module1.ModeOuverture.Creation, CoordDuplicate, -1, Customer.Code + " - " + Customer.Nom, True)
            frm_Address.MdiParent = Me.MdiParent
            ' The parent reference plus the Closing handler let the address form hand the created
            ' address back to this customer.
            frm_Address.FenetreParent = Me 'j'ajoute une référence à la fenetre dans ce dossier pour ajouter l'adresse au client si modifiée ou créée 
            AddHandler frm_Address.Closing, AddressOf FRM_ADDRESS_Closing
            ' The form is tracked in FenetresEnfants only when open() reports success.
            If frm_Address.open() Then
                FenetresEnfants.Add(frm_Address)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as DuplicateAddressToInvoicing, except that the copy is typed as a delivery address.
    ''' </summary>
    Private Sub DuplicateAddressToDelivery(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim liste As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If liste IsNot Nothing Then
            Dim CoordDuplicate As CCoordonnees
            DebutAttente()
            Dim coord As New CCoordonnees
            Try
                coord = webCoord.getInfo(CInt(liste(0)))
            Catch ex As Exception
                Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.Error)
                FRM_Err.ShowDialog()
                FRM_Err.Dispose()
            End Try
            FinAttente(False)
            CoordDuplicate = New CCoordonnees()
            CoordDuplicate.Adresse1 = coord.Adresse1
            CoordDuplicate.Adresse2 = coord.Adresse2
            CoordDuplicate.Adresse3 = coord.Adresse3
            CoordDuplicate.Fax = coord.Fax
            CoordDuplicate.IDDevise = coord.IDDevise
            CoordDuplicate.IDPays = coord.IDPays
            CoordDuplicate.IDTVA = coord.IDTVA
            CoordDuplicate.Mail = coord.Mail
            CoordDuplicate.Tel = coord.Tel
            CoordDuplicate.Ville = coord.Ville
            CoordDuplicate.Etat = coord.Etat
            CoordDuplicate.ZC = coord.ZC
            CoordDuplicate.Type = "L"
            Dim frm_Address As New FRM_Address(SPM_Core.Module1.ModeOuverture.Creation, CoordDuplicate, -1, Customer.Code + " - " + Customer.Nom, True)
            frm_Address.MdiParent = Me.MdiParent
            frm_Address.FenetreParent = Me 'j'ajoute une référence à la fenetre dans ce dossier pour ajouter l'adresse au client si modifiée ou créée 
            AddHandler frm_Address.Closing, AddressOf FRM_ADDRESS_Closing
            If frm_Address.open() Then
                FenetresEnfants.Add(frm_Address)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the forwarding-agent grid row for agent IndexTransitaire with a certificate image and
    ''' a note that lists its accounts' labels, or clears both when the agent has no accounts.
    ''' </summary>
    Private Sub AfficheComptes(ByVal IndexTransitaire As Integer)

        Dim i, IndexLigne As Integer
        ' Finds the grid row whose hidden index equals the agent's array index, because sorting
        ' can make row order differ from array order; if no row matches, IndexLigne stays 0.
        For i = 0 To FPS_FORWARDAGENT_Sheet1.RowCount - 1
            If FPS_FORWARDAGENT_Sheet1.Cells.Item(i, FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Value = IndexTransitaire Then
                IndexLigne = i
                Exit For
            End If
        Next
        If Not Me.Customer.Transitaires(IndexTransitaire).Comptes Is Nothing Then
            Dim cellGeneralType As New GeneralCellType
            cellGeneralType.BackgroundImage = New Picture(CType(images.GetObject("Certif"), System.Drawing.Image))
            cellGeneralType.BackgroundImage.AlignHorz = FarPoint.Win.HorizontalAlignment.Right
            Me.FPS_FORWARDAGENT_Sheet1.Cells(IndexLigne, FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT).CellType = cellGeneralType
            Dim SBToolTipCertif As New StringBuilder
            Dim i2 As Integer = 0
            For i2 = 0 To Me.Customer.Transitaires(IndexTransitaire).Comptes.GetUpperBound(0) - 1
                SBToolTipCertif.Append(Me.Customer.Transitaires(IndexTransitaire).Comptes(i2).Libelle)
                SBToolTipCertif.Append(vbCrLf)
            Next
            SBToolTipCertif.Append(Me.Customer.Transitaires(IndexTransitaire).Comptes(i2).Libelle)
            Me.FPS_FORWARDAGENT_Sheet1.Cells(IndexLigne, FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT).Note = SBToolTipCertif.ToString
        Else
            ' Resetting to a plain GeneralCellType removes the certificate image left by an
            ' earlier call.
            Me.FPS_FORWARDAGENT_Sheet1.Cells(IndexLigne, FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT).CellType = New GeneralCellType
            Me.FPS_FORWARDAGENT_Sheet1.Cells(IndexLigne, FPS_COL_CUSTOMER_FORWARDAGENT_ACCOUNT).Note = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Colours the two fields that VerifChampsObligatoires is expected to require.
    ''' </summary>
    Private Sub InitChampsObligatoires()
        Me.TBX_CODE.BackColor = K_COLOR_FORM_COMPULSORYFIELD
        Me.TBX_NAME.BackColor = K_COLOR_FORM_COMPULSORYFIELD
    End Sub

    ''' <summary>
    ''' Removes every entry still marked Inchange from the four child arrays, so the object sent to
    ''' the web service carries only changed entries; it also clears the main address when it was
    ''' not edited.
    ''' </summary>
    Private Sub RetireElementsInchanges()
        Dim i, Cpt As Integer
        Cpt = 0
        If Not Customer.Contact Is Nothing Then
            For i = 0 To EtatsContacts.GetUpperBound(0)
                ' Each removal shifts later entries down by one, so original position i now sits
                ' at i - Cpt. The For bound is evaluated once, before any removal. Example: states
                ' [Inchange, Change, Inchange]. At i=0, entry 0 is removed and Cpt becomes 1. At
                ' i=1, entry 0 (Change) is kept. At i=2, entry 1 is removed, leaving [Change].
                If EtatsContacts(i - Cpt) = Etat.Inchange Then
                    RetireContactTableau(i - Cpt)
                    Cpt += 1
                End If
            Next i
        End If
        Cpt = 0
        If Not Customer.CoordFact Is Nothing Then
            For i = 0 To EtatsCoordFact.GetUpperBound(0)
                If EtatsCoordFact(i - Cpt) = Etat.Inchange Then
                    RetireCoordFactTableau(i - Cpt)
                    Cpt += 1
                End If
            Next i
        End If
        Cpt = 0
        If Not Customer.CoordLiv Is Nothing Then
            For i = 0 To EtatsCoordLiv.GetUpperBound(0)
                If EtatsCoordLiv(i - Cpt) = Etat.Inchange Then
                    RetireCoordLivTableau(i - Cpt)
                    Cpt += 1
                End If
            Next i
        End If
        Cpt = 0
        If Not Customer.Transitaires Is Nothing Then
            For i = 0 To EtatsTransitaires.GetUpperBound(0)
                If EtatsTransitaires(i - Cpt) = Etat.Inchange Then
                    RetireTransitaireTableau(i - Cpt)
                    Cpt += 1
                End If
            Next i
        End If
        ' CoordPrinc set to Nothing means no main address is sent when ChangementCoordPrinc is
        ' False.
        If Not ChangementCoordPrinc Then
            Customer.CoordPrinc = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Validates, trims and saves the customer and returns True on success.
    ''' EnregistrementProvisoire = True keeps the form open and switches it into update mode, with
    ''' fresh states, menus and tabs.
    ''' </summary>
    Public Function EnregistreCustomer(ByVal EnregistrementProvisoire As Boolean) As Boolean
        EnregistreCustomer = True
        InitErrorProvider()
        ' When mandatory fields are missing, the function returns False without touching the
        ' customer or calling the server.
        If VerifChampsObligatoires() Then

            DebutAttente()

            MiseAJourClasseCustomer()
            ' Deep snapshot taken after the form values are pushed into Customer and before
            ' RetireElementsInchanges mutates it; the failure branch restores it.
            Me.CustomerSave = CopyObject(Me.Customer)
            'sauvegarde de l'index à partir du fp
            SaveIndex()
            'sauvegarde de la MAJ des Etats du client avant enregistrement
            SaveEtats()
            'supprime les tiers éléments inchangés sans ID
            RetireElementsInchanges()
            ' SaveIndex and SaveEtats must run before RetireElementsInchanges, because removal
            ' rewrites both the states and the grid index values.
            If EnregistreClient() Then
                'invalidation du cache si enregistrement en base
                SPM_Core.CacheTools.Tiers.CCacheTiers.CheckDateNextTime(RSCache.typeCacheTiers.Customers)
                ' On success the customers cache is flagged for a date check and the contact info
                ' is redisplayed. Without a provisional save, nothing is reinitialised here, and
                ' Customer keeps only the entries left by the trimming.
                AfficheInfosContact(True)
                If EnregistrementProvisoire Then
                    ModeOuverture = ModeOuverture.Mise_a_Jour
                    InitMenus()
                    InitModeOuverture()
                    initIncoDayEnable()
                    ReinitBooleensChangement()
                    ReinitEtats()
                    ReinitEtatsOnglets()
                    ' ChargementEnCours is held True while the general info is redisplayed, then
                    ' reset.
                    ChargementEnCours = True
                    AfficheGeneralInfos()
                    ChargementEnCours = False
                    ' Calls the tab-change handlers directly so the active address and quotation
                    ' tabs are refreshed with the saved data.
                    TAB_ADDRESS_SelectedIndexChanged(Me, New System.EventArgs)
                    TAB_QUOTATIONS_ORDERS_SelectedIndexChanged(Me, New System.EventArgs)
                End If
            Else
                'Restauration du Customer original
                Me.Customer = CustomerSave
                ' Restores states and grid index values so they line up again with the restored
                ' untrimmed Customer.
                RestaurationEtats()
                RestaurationIndex()
                EnregistreCustomer = False
            End If
            ' The wait state is closed on both the success and the failure paths.
            FinAttente(False)
        Else
            EnregistreCustomer = False
        End If

    End Function

    ''' <summary>
    ''' Creates the customer when IDTiers is 0 and modifies it otherwise. It returns False on a SOAP
    ''' fault or when the server answers -1, which is handled as an already-existing customer.
    ''' </summary>
    Private Function EnregistreClient() As Boolean
        EnregistreClient = True
        'Nouvel client
        If Customer.IDTiers = 0 Then
            ' Only SoapException is caught; any other exception leaves this function and
            ' EnregistreCustomer.
            Try
                ' The server's return value becomes IDTiers, so a new customer gets its ID here.
                Customer.IDTiers = webCustomer.save(Customer, User.IDUser)
                Me.DialogResult = Windows.Forms.DialogResult.Yes
            Catch ex As System.Web.Services.Protocols.SoapException
                Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_SavingCustomer"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.Error)
                FRM_Err.ShowDialog()
                FRM_Err.Dispose()
                ' After a fault, IDTiers is still 0, so the -1 check below does not fire and only
                ' one message is shown.
                EnregistreClient = False
            End Try
            If (Customer.IDTiers = -1) Then        'existing customer
                Dim FRM_Err As New FRM_InfoErreur(ressource.GetString("Title_Customer"), ressource.GetString("Error_ExistingCustomer"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Customer, False)
                FRM_Err.ShowDialog()
                FRM_Err.Dispose()
                ' Setting the snapshot's ID to 0 means that, after EnregistreCustomer restores it,
                ' the next attempt goes through creation again rather than modification.
                CustomerSave.IDTiers = 0
                Me.DialogResult = Windows.Forms.DialogResult.No
                EnregistreClient = False
            End If
        Else
            'Client existant
            Dim IDCUSTOMER As Integer
            Try
                ' IDCUSTOMER stays 0 if modify throws, so the -1 warning only follows a normal
                ' server reply.
                IDCUSTOMER = webCustomer.modify(Customer, User.IDUser)
                Me.DialogResult = Windows.Forms.DialogResult.Yes
            Catch ex As System.Web.Services.Protocols.SoapException
                Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_ModifyingCustomer"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.Error)
                FRM_Err.ShowDialog()
                FRM_Err.Dispose()
                EnregistreClient = False
            End Try
            If IDCUSTOMER = -1 Then       'customer existant
                Dim FRM_Err As New FRM_InfoErreur(ressource.GetString("Title_Customer"), ressource.GetString("Error_ExistingCustomer"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Customer, False)
                FRM_Err.ShowDialog()
                FRM_Err.Dispose()
                Me.DialogResult = Windows.Forms.DialogResult.No
                EnregistreClient = False
            End If
        End If
        'mise a jour des PKG : id des nouveaux contacts
        If Customer.Dts_PKG IsNot Nothing Then
            ' initPKG runs whenever Dts_PKG exists, including after a failed save.
            initPKG(True)
        End If

    End Function

    ''' <summary>
    ''' Clears every dirty flag after a successful provisional save.
    ''' </summary>
    Private Sub ReinitBooleensChangement()
        Me.Changement = False
        Me.ChangementCoordPrinc = False
        Me.ChangementCoordFact = False
        Me.ChangementCoordLiv = False
        Me.ChangementContact = False
        Me.ChangementTrans = False
    End Sub

    ''' <summary>
    ''' Marks every tab as not yet activated again.
    ''' </summary>
    Private Sub ReinitEtatsOnglets()
        TABCATEGORYDejaActive = False
        TABCONTACTDejaActive = False
        TABDELIVERYDejaActive = False
        TABINVOICINGDejaActive = False
        TABFORWARDAGENTDejaActive = False
        TABREQUISITIONSDejaActive = False
        TABQUOTATIONSDejaActive = False
        TABREPAIRREQDejaActive = False
        TABREPAIRQUOTDejaActive = False
        TABINVOICEDejaActive = False
    End Sub

    ''' <summary>
    ''' Resizes each existing state array to match the customer's current child array and marks all
    ''' entries Inchange. A state array that is Nothing stays Nothing.
    ''' </summary>
    Private Sub ReinitEtats()
        Dim i As Integer
        If EtatsCoordFact IsNot Nothing Then
            ' Sized from Customer.CoordFact, which after trimming holds only the entries that were
            ' sent.
            ReDim EtatsCoordFact(0 To Me.Customer.CoordFact.GetUpperBound(0))
            For i = 0 To EtatsCoordFact.GetUpperBound(0)
                EtatsCoordFact(i) = Etat.Inchange
            Next
        End If
        If EtatsCoordLiv IsNot Nothing Then
            ReDim EtatsCoordLiv(0 To Me.Customer.CoordLiv.GetUpperBound(0))
            For i = 0 To EtatsCoordLiv.GetUpperBound(0)
                EtatsCoordLiv(i) = Etat.Inchange
            Next
        End If
        If EtatsContacts IsNot Nothing Then
            ReDim EtatsContacts(0 To Me.Customer.Contact.GetUpperBound(0))
            For i = 0 To EtatsContacts.GetUpperBound(0)
                EtatsContacts(i) = Etat.Inchange
            Next
        End If
        If EtatsTransitaires IsNot Nothing Then
            ReDim EtatsTransitaires(0 To Me.Customer.Transitaires.GetUpperBound(0))
            For i = 0 To EtatsTransitaires.GetUpperBound(0)
                EtatsTransitaires(i) = Etat.Inchange
            Next
        End If
    End Sub

    ''' <summary>
    ''' Records each grid row's hidden index value, row by row, so RestaurationIndex can undo the
    ''' decrements made by the Retire*Tableau methods.
    ''' </summary>
    Private Sub SaveIndex()
        Dim i As Integer

        ' An empty grid gives ReDim (0 To -1), which is a zero-length array, and the loop does not
        ' run.
        ReDim IndexCoordLiv(0 To FPS_DELIVERY_ADDRESS_Sheet1.RowCount - 1)
        For i = 0 To (FPS_DELIVERY_ADDRESS_Sheet1.RowCount - 1)
            IndexCoordLiv(i) = CInt(FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value)
        Next
        ReDim IndexCoordFact(0 To (FPS_INVOICING_ADDRESS_Sheet1.RowCount - 1))
        For i = 0 To (FPS_INVOICING_ADDRESS_Sheet1.RowCount - 1)
            IndexCoordFact(i) = CInt(FPS_INVOICING_ADDRESS_Sheet1.Cells(i, FPS_COL_CUSTOMER_INVOICING_INDEX).Value)
        Next
        ReDim IndexContact(0 To (FPS_CONTACT_Sheet1.RowCount - 1))
        For i = 0 To (FPS_CONTACT_Sheet1.RowCount - 1)
            IndexContact(i) = CInt(FPS_CONTACT_Sheet1.Cells(i, FPS_COL_CUSTOMER_CONTACT_INDEX).Value)
        Next
        ReDim IndexTrans(0 To (FPS_FORWARDAGENT_Sheet1.RowCount - 1))
        For i = 0 To (FPS_FORWARDAGENT_Sheet1.RowCount - 1)
            IndexTrans(i) = CInt(FPS_FORWARDAGENT_Sheet1.Cells(i, FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Value)
        Next
    End Sub

    ''' <summary>
    ''' Clones the four state arrays; Etat is an enum, so Clone yields an independent copy. A
    ''' Nothing array is saved as Nothing.
    ''' </summary>
    Private Sub SaveEtats()
        If EtatsContacts IsNot Nothing Then
            EtatsContactsSave = DirectCast(EtatsContacts.Clone, Etat())
        Else
            EtatsContactsSave = Nothing
        End If
        If EtatsCoordLiv IsNot Nothing Then
            EtatsCoordLivSave = DirectCast(EtatsCoordLiv.Clone, Etat())
        Else
            EtatsCoordLivSave = Nothing
        End If
        If EtatsCoordFact IsNot Nothing Then
            EtatsCoordFactSave = DirectCast(EtatsCoordFact.Clone, Etat())
        Else
            EtatsCoordFactSave = Nothing
        End If
        If EtatsTransitaires IsNot Nothing Then
            EtatsTransitairesSave = DirectCast(EtatsTransitaires.Clone, Etat())
        Else
            EtatsTransitairesSave = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Only non-Nothing snapshots are written back, as fresh clones, so the saved copies stay
    ''' unchanged if the save is retried.
    ''' </summary>
    Private Sub RestaurationEtats()
        If EtatsContactsSave IsNot Nothing Then
            EtatsContacts = DirectCast(EtatsContactsSave.Clone, Etat())
        End If
        If EtatsCoordLivSave IsNot Nothing Then
            EtatsCoordLiv = DirectCast(EtatsCoordLivSave.Clone, Etat())
        End If
        If EtatsCoordFactSave IsNot Nothing Then
            EtatsCoordFact = DirectCast(EtatsCoordFactSave.Clone, Etat())
        End If
        If EtatsTransitairesSave IsNot Nothing Then
            EtatsTransitaires = DirectCast(EtatsTransitairesSave.Clone, Etat())
        End If
    End Sub

    ''' <summary>
    ''' Writes the saved index values back by row position, which relies on the grids having the
    ''' same row counts as when SaveIndex ran.
    ''' </summary>
    Private Sub RestaurationIndex()
        Dim i As Integer

        For i = 0 To FPS_DELIVERY_ADDRESS_Sheet1.RowCount - 1
            FPS_DELIVERY_ADDRESS_Sheet1.Cells(i, FPS_COL_CUSTOMER_DELIVERY_INDEX).Value = IndexCoordLiv(i)
        Next
        For i = 0 To FPS_INVOICING_ADDRESS_Sheet1.RowCount - 1
            FPS_INVOICING_ADDRESS_Sheet1.Cells(i, FPS_COL_CUSTOMER_INVOICING_INDEX).Value = IndexCoordFact(i)
        Next
        For i = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            FPS_CONTACT_Sheet1.Cells(i, FPS_COL_CUSTOMER_CONTACT_INDEX).Value = IndexContact(i)
        Next
        For i = 0 To FPS_FORWARDAGENT_Sheet1.RowCount - 1
            FPS_FORWARDAGENT_Sheet1.Cells(i, FPS_COL_CUSTOMER_FORWARDAGENT_INDEX).Value = IndexTrans(i)
        Next
    End Sub

    ''' <summary>
    ''' Removes invoicing address Index from Customer.CoordFact and EtatsCoordFact and renumbers the
    ''' grid's index column to match.
    ''' </summary>
    Private Sub RetireCoordFactTableau(ByVal Index As Integer)
        Dim i As Integer
        ' Grid indexes above the removed one drop by one. Example: removing 1 from [A, B, C] turns
        ' the row that held 2 (C) into 1, matching C's new position.
        For i = 0 To Me.FPS_INVOICING_ADDRESS_Sheet1.RowCount - 1
            If Me.FPS_INVOICING_ADDRESS_Sheet1.Cells(i, FPS_COL_CUSTOMER_INVOICING_INDEX).Value > Index Then
                With Me.FPS_INVOICING_ADDRESS_Sheet1.Cells(i, FPS_COL_CUSTOMER_INVOICING_INDEX)
                    .Value -= 1
                End With
            End If
        Next
        ' Shifts the later entries of both parallel arrays down one place, overwriting the removed
        ' slot.
        For i = Index + 1 To Customer.CoordFact.GetUpperBound(0)
            Customer.CoordFact(i - 1) = Customer.CoordFact(i)
            EtatsCoordFact(i - 1) = EtatsCoordFact(i)
        Next
        ' The arrays shrink by one; removing the last remaining element sets the array to Nothing
        ' instead of leaving an empty one.
        If Customer.CoordFact.GetUpperBound(0) > 0 Then
            ReDim Preserve Customer.CoordFact(0 To Customer.CoordFact.GetUpperBound(0) - 1)
        Else
            Customer.CoordFact = Nothing
        End If
        If EtatsCoordFact.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsCoordFact(0 To EtatsCoordFact.GetUpperBound(0) - 1)
        Else
            EtatsCoordFact = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Appends an address to the invoicing list, marks it Change, and adds a grid row whose hidden
    ''' index points to it.
    ''' </summary>
    Private Sub AjouterCoordFact(ByVal Coordonnee As CCoordonnees)
        If Me.Customer.CoordFact Is Nothing Then
            ReDim Customer.CoordFact(0 To 0)
        Else
            ' A Nothing array is created with one slot; otherwise it grows by one and keeps its
            ' contents.
            ReDim Preserve Customer.CoordFact(0 To Me.Customer.CoordFact.GetUpperBound(0) + 1)
        End If
        Me.Customer.CoordFact(Me.Customer.CoordFact.GetUpperBound(0)) = Coordonnee
        ' ReDim Preserve also works when EtatsCoordFact is Nothing, keeping the states array the
        ' same length as CoordFact.
        ReDim Preserve EtatsCoordFact(0 To Me.Customer.CoordFact.GetUpperBound(0))
        EtatsCoordFact(Me.Customer.CoordFact.GetUpperBound(0)) = Etat.Change
        Dim Index As Integer = Me.Customer.CoordFact.GetUpperBound(0)
        ' The new row goes at the end, with the old RowCount as its index; its hidden index is the
        ' new array position, not the row number.
        Dim LigneCible As Integer = Me.FPS_INVOICING_ADDRESS_Sheet1.RowCount
        Me.FPS_INVOICING_ADDRESS_Sheet1.RowCount += 1
        FPS_INVOICING_ADDRESS_Sheet1.Cells(LigneCible, Constantes.FPS_COL_CUSTOMER_INVOICING_INDEX).Value = Index
        FPS_INVOICING_ADDRESS_Sheet1.Cells(LigneCible, Constantes.FPS_COL_CUSTOMER_INVOICING_NAME).Value = Me.Customer.CoordFact(Index).NomSite
        FPS_INVOICING_ADDRESS_Sheet1.Cells(LigneCible, Constantes.FPS_COL_CUSTOMER_INVOICING_PHONE).Value = Me.Customer.CoordFact(Index).Tel
        FPS_INVOICING_ADDRESS_Sheet1.Cells(LigneCible, Constantes.FPS_COL_CUSTOMER_INVOICING_FAX).Value = Me.Customer.CoordFact(Index).Fax
        FPS_INVOICING_ADDRESS_Sheet1.Cells(LigneCible, Constantes.FPS_COL_CUSTOMER_INVOICING_MAIL).Value = Me.Customer.CoordFact(Index).Mail
        FPS_INVOICING_ADDRESS_Sheet1.Cells(LigneCible, Constantes.FPS_COL_CUSTOMER_INVOICING_CITY).Value = Me.Customer.CoordFact(Index).Ville
        FPS_INVOICING_ADDRESS_Sheet1.Cells(LigneCible, Constantes.FPS_COL_CUSTOMER_INVOICING_DEFAULT).Value = Me.Customer.CoordFact(Index).Defaut
        ' Currency and VAT are taken from the form's combo boxes and written into both the grid
        ' and the address, replacing whatever the incoming address carried.
        FPS_INVOICING_ADDRESS_Sheet1.Cells(LigneCible, Constantes.FPS_COL_CUSTOMER_INVOICING_CURRENCY).Value = Me.CBX_CURRENCY.SelectedValue
        Me.Customer.CoordFact(Index).IDDevise = Me.CBX_CURRENCY.SelectedValue
        FPS_INVOICING_ADDRESS_Sheet1.Cells(LigneCible, Constantes.FPS_COL_CUSTOMER_INVOICING_VAT).Value = Me.CBX_VAT.SelectedValue
        Me.Customer.CoordFact(Index).IDTVA = Me.CBX_VAT.SelectedValue
        AjouteXElementsCompteur(Me.FPS_INVOICING_ADDRESS_FILTRE_Sheet1, 1)
        ChangementCoordFact = True
        Changement = True
    End Sub

End Class
