Imports SPM.CacheTools
Imports TalvoVia
Imports TalvoVia.Third
Imports SPM_Core.CONSTANTES_VENDOR

''' <summary>
''' Saving a vendor: the same steps as EnregistreCustomer in FRM_CUSTOMER (class update, snapshots,
''' removal of unchanged items, web service save, restore on failure).
''' </summary>
Partial Public Class FRM_VENDOR

#Region "Enregistrement"

    ''' <summary>
    ''' Returns False when a mandatory field is missing or the web service save fails. On a failed
    ''' save the vendor, its item states and the sheet index cells are put back as they were.
    ''' </summary>
    Public Function EnregistreVendor(ByVal EnregistrementProvisoire As Boolean) As Boolean
        ' The result starts as True and is set to False on each failure path; VB returns whatever
        ' value the function name holds when it ends.
        EnregistreVendor = True
        InitErrorProvider()
        If VerifChampsObligatoires() Then

            ' The wait state is entered only after the mandatory fields pass, and FinAttente below
            ' ends it on both the success and the failure path.
            DebutAttente()

            ' The form is copied into Vendor before the snapshot is taken, so VendorSave holds the
            ' user's edits. A failed save therefore restores the edits, not the vendor as it was
            ' first loaded.
            MiseAJourClasseVendor()
            ' The snapshot must come before RetireElementsInchanges, which removes the unchanged
            ' items from Vendor's arrays. A copy taken afterwards could not bring those items back
            ' on failure.
            Me.VendorSave = CopyObject(Me.Vendor)
            ' The sheet index cells are saved before the removal step because
            ' RetireCoordSiteTableau renumbers them.
            SaveIndex()
            ' The states are saved before the removal step because removing an item also shifts
            ' and shrinks its state array.
            SaveEtats()
            ' From here on, Vendor holds only the new or changed items plus the fields. It stays
            ' trimmed after a successful save.
            RetireElementsInchanges()
            If EnregistreFournisseur() Then
                'invalidation du cache si enregistrement en base
                SPM_Core.CacheTools.Tiers.CCacheTiers.CheckDateNextTime(RSCache.typeCacheTiers.Vendor)
                ' A provisional save keeps the form open and switches it to update mode. The
                ' flags, the item states and the tab activation markers are reset so that the next
                ' save starts from this baseline.
                If EnregistrementProvisoire Then
                    ModeOuverture = ModeOuverture.Mise_a_Jour
                    InitMenus()
                    InitModeOuverture()
                    ReinitBooleensChangement()
                    ' ReinitEtats sizes the new state arrays from Vendor's arrays as they are now,
                    ' after RetireElementsInchanges trimmed them.
                    ReinitEtats()
                    ReinitEtatsOnglets()
                    ' ChargementEnCours is raised only while AfficheGeneralInfos refills the
                    ' controls, and it is lowered again right after.
                    ChargementEnCours = True
                    Me.Text = ressource.GetString("Title_Vendor")
                    AfficheGeneralInfos()
                    ChargementEnCours = False
                    ' The tab handlers are called directly, with Me and empty arguments. They run
                    ' after ReinitEtatsOnglets has cleared the DejaActive flags.
                    TAB_ADDRESS_SelectedIndexChanged(Me, New System.EventArgs)
                    TAB_QUOTATIONS_ORDERS_SelectedIndexChanged(Me, New System.EventArgs)
                End If
            Else
                'Restauration du Vendor original
                Me.Vendor = VendorSave
                ' RestaurationEtats puts back clones of the states taken by SaveEtats, so they
                ' match the restored Vendor arrays item for item.
                RestaurationEtats()
                ' RestaurationIndex undoes the index renumbering that the removal step did on the
                ' sheets.
                RestaurationIndex()
                EnregistreVendor = False
            End If
            FinAttente(False)
        Else
            ' When a mandatory field is missing, Vendor, the snapshots and the wait state are left
            ' untouched.
            EnregistreVendor = False
        End If
    End Function

    ''' <summary>
    ''' IDTiers 0 means a new vendor (save), any other value an existing one (modify). -1 from the
    ''' web service means the vendor already exists.
    ''' </summary>
    Private Function EnregistreFournisseur() As Boolean
        ' The result stays True unless a SOAP error occurs or the web service returns -1.
        EnregistreFournisseur = True
        If Vendor.IDTiers = 0 Then
            Try
                ' On a SoapException the assignment never happens, so IDTiers keeps 0. The -1
                ' check below is then skipped and the failure comes from the Catch block alone.
                Vendor.IDTiers = webVendor.save(Vendor, User.IDUser)
                Me.DialogResult = Windows.Forms.DialogResult.Yes
            Catch ex As System.Web.Services.Protocols.SoapException
                Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_SavingVendor"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
                FRM_Err.ShowDialog()
                FRM_Err.Dispose()
                EnregistreFournisseur = False
            End Try
            ' The vendor keeps -1 as its ID here. The caller then swaps in VendorSave, whose ID is
            ' set back to 0 below.
            If Vendor.IDTiers = -1 Then
                Dim FRM_Err As New FRM_InfoErreur(ressource.GetString("Title_Vendor"), ressource.GetString("Error_ExistingVendor"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Vendor, False)
                FRM_Err.ShowDialog()
                FRM_Err.Dispose()
                ' Setting 0 in the snapshot means the restored vendor is still treated as new, so
                ' the next attempt calls save again rather than modify.
                VendorSave.IDTiers = 0
                Me.DialogResult = Windows.Forms.DialogResult.No
                EnregistreFournisseur = False
            End If
        Else
            ' IDVENDOR starts at 0. After a SoapException it is still 0, so only an actual -1
            ' returned by modify reaches the duplicate warning.
            Dim IDVENDOR As Integer
            Try
                IDVENDOR = webVendor.modify(Vendor, User.IDUser)
                Me.DialogResult = Windows.Forms.DialogResult.Yes
            Catch ex As System.Web.Services.Protocols.SoapException
                Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_ModifyingVendor"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
                FRM_Err.ShowDialog()
                FRM_Err.Dispose()
                EnregistreFournisseur = False
            End Try
            ' Apart from the -1 case, the value returned by modify is not used.
            If IDVENDOR = -1 Then
                Dim FRM_Err As New FRM_InfoErreur(ressource.GetString("Title_Vendor"), ressource.GetString("Error_ExistingVendor"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Vendor, False)
                FRM_Err.ShowDialog()
                FRM_Err.Dispose()
                Me.DialogResult = Windows.Forms.DialogResult.No
                EnregistreFournisseur = False
            End If
        End If
    End Function

#End Region

#Region "Mise à jour de la Classe à partir du formulaire"

    ''' <summary>
    ''' Copies the form controls into Vendor. Item arrays such as sites and contacts are not touched
    ''' here, since the child windows already write into them.
    ''' </summary>
    Private Sub MiseAJourClasseVendor()
        Vendor.Code = TBX_CODE.Text
        Vendor.Nom = TBX_NAME.Text
        Vendor.SiteWeb = TBX_MAIN_WEBSITE.Text
        Vendor.Commentaire = TBX_NOTE.Text
        Vendor.ExcludeFromStat = chk_excludeFromStat.Checked

        ' Empty numeric fields become 0.
        If TBX_DISCOUNT.Text <> "" Then Vendor.Remise = CDec(TBX_DISCOUNT.Text) Else Vendor.Remise = 0
        ' CDec converts with the current culture and throws on text it cannot read as a number.
        ' Only an empty box is turned into 0.
        If TBX_MLV.Text <> "" Then Vendor.MLV = CDec(TBX_MLV.Text) Else Vendor.MLV = 0
        If TBX_MOV.Text <> "" Then Vendor.MOV = CDec(TBX_MOV.Text) Else Vendor.MOV = 0

        ' Index 0 of each combo counts as no choice and is stored as 0.
        If CBX_CURRENCY.SelectedIndex > 0 Then Vendor.IDDevise = CBX_CURRENCY.SelectedValue Else Vendor.IDDevise = 0
        ' SelectedValue is assigned through an implicit conversion to the ID property's type.
        If CBX_DELAY_PAYMENT.SelectedIndex > 0 Then Vendor.IDDelaisPaiement = CBX_DELAY_PAYMENT.SelectedValue Else Vendor.IDDelaisPaiement = 0
        If CBX_RELIABILITY.SelectedIndex > 0 Then Vendor.IDCredibilite = CBX_RELIABILITY.SelectedValue Else Vendor.IDCredibilite = 0
        If CBX_VAT.SelectedIndex > 0 Then Vendor.IDTVA = CBX_VAT.SelectedValue Else Vendor.IDTVA = 0

        ' Approval: Date.MinValue means not approved (see AfficheGeneralInfos).
        If chk_approved.Checked Then
            ' The approver is recorded only when approval is new (the date is still MinValue) or
            ' its date changed. Re-saving an approved vendor with the same date keeps the original
            ' IDUserApproved and UserApproved.
            If Vendor.DateApproved = Date.MinValue OrElse Vendor.DateApproved <> dtp_approved.Value Then
                Vendor.IDUserApproved = User.IDUser
                Vendor.UserApproved = tbx_approvedBy.Text
            End If
            ' The date is written every time the box is checked, even when the approver is kept.
            Vendor.DateApproved = dtp_approved.Value
        Else
            ' Unchecking clears the date, the user ID and the name together, so a cleared approval
            ' leaves no stale approver.
            Vendor.DateApproved = Date.MinValue
            Vendor.IDUserApproved = 0
            Vendor.UserApproved = ""
        End If

        '-> Categories (the server deletes and re-inserts them, so the list is rebuilt only from the grid)
        If ChangementCategory Then
            ' Collects the IDCategory of each checked row. When ChangementCategory is False,
            ' Vendor.Categories keeps what was loaded.
            Dim ar As New ArrayList
            For i As Integer = 0 To FPS_CATEGORY_Sheet1.RowCount - 1
                ' The check cell is compared to True through late binding, so an empty cell does
                ' not count as checked.
                If FPS_CATEGORY_Sheet1.Cells(i, FPS_COL_VENDOR_CATEGORY_CHECK).Value = True Then
                    ar.Add(FPS_CATEGORY_Sheet1.Cells(i, FPS_COL_VENDOR_CATEGORY_IDCATEGORY).Value)
                End If
            Next
            ' For example, with rows 0 and 2 checked out of 3, Categories is redimensioned to
            ' upper bound 1 and holds two IDs. With no row checked it becomes Nothing rather than
            ' an empty array.
            If ar.Count <> 0 Then
                ReDim Vendor.Categories(ar.Count - 1)
                For i As Integer = 0 To ar.Count - 1
                    Vendor.Categories(i) = ar(i)
                Next
            Else
                Vendor.Categories = Nothing
            End If
        End If
    End Sub

#End Region

#Region "Etats et index"

    ''' <summary>
    ''' Removes the unchanged items, so only new or changed ones go to the web service. The loop
    ''' bound is read once; each removal shifts the later items down, hence i - Cpt.
    ''' </summary>
    Private Sub RetireElementsInchanges()
        ' Cpt counts the removals made so far. With states [Inchange, Inchange, Change]: i=0
        ' removes position 0 (Cpt=1); i=1 checks position 0 (formerly item 1) and removes it
        ' (Cpt=2); i=2 checks position 0 (formerly item 2), finds Change, and keeps it.
        Dim i, Cpt As Integer
        ' A collection is filtered only when both its item array and its state array exist.
        If Vendor.CoordSite IsNot Nothing AndAlso EtatsCoordonnees IsNot Nothing Then
            Cpt = 0
            For i = 0 To EtatsCoordonnees.GetUpperBound(0)
                If EtatsCoordonnees(i - Cpt) = Etat.Inchange Then
                    RetireCoordSiteTableau(i - Cpt)
                    Cpt += 1
                End If
            Next i
        End If
        If Vendor.Contact IsNot Nothing AndAlso EtatsContacts IsNot Nothing Then
            Cpt = 0
            For i = 0 To EtatsContacts.GetUpperBound(0)
                If EtatsContacts(i - Cpt) = Etat.Inchange Then
                    RetireContactTableau(i - Cpt)
                    Cpt += 1
                End If
            Next i
        End If
        If Vendor.Transitaires IsNot Nothing AndAlso EtatsTransitaires IsNot Nothing Then
            Cpt = 0
            For i = 0 To EtatsTransitaires.GetUpperBound(0)
                If EtatsTransitaires(i - Cpt) = Etat.Inchange Then
                    RetireTransitaireTableau(i - Cpt)
                    Cpt += 1
                End If
            Next i
        End If
        If Vendor.Certifications IsNot Nothing AndAlso EtatsCertifications IsNot Nothing Then
            Cpt = 0
            For i = 0 To EtatsCertifications.GetUpperBound(0)
                If EtatsCertifications(i - Cpt) = Etat.Inchange Then
                    RetireCertificationTableau(i - Cpt)
                    Cpt += 1
                End If
            Next i
        End If
        ' EtatsCatalogueReparation is snapshotted by SaveEtats but is not filtered by this method.
        If Vendor.Catalogue IsNot Nothing AndAlso EtatsCatalogue IsNot Nothing Then
            Cpt = 0
            For i = 0 To EtatsCatalogue.GetUpperBound(0)
                If EtatsCatalogue(i - Cpt) = Etat.Inchange Then
                    RetireLigneCatTableau(i - Cpt)
                    Cpt += 1
                End If
            Next i
        End If
        If Vendor.DistributeurDe IsNot Nothing AndAlso EtatsDistributeurDe IsNot Nothing Then
            Cpt = 0
            For i = 0 To EtatsDistributeurDe.GetUpperBound(0)
                If EtatsDistributeurDe(i - Cpt) = Etat.Inchange Then
                    RetireDistributeurDeTableau(i - Cpt)
                    Cpt += 1
                End If
            Next i
        End If
        If Vendor.DistribuePar IsNot Nothing AndAlso EtatsDistribuePar IsNot Nothing Then
            Cpt = 0
            For i = 0 To EtatsDistribuePar.GetUpperBound(0)
                If EtatsDistribuePar(i - Cpt) = Etat.Inchange Then
                    RetireDistribueParTableau(i - Cpt)
                    Cpt += 1
                End If
            Next i
        End If
        ' An unchanged main address is not part of the save.
        If Not ChangementCoordPrinc Then
            ' VendorSave was copied before this line, so a failed save restores the main address.
            Vendor.CoordPrinc = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Removes CoordSite(index) and its state, then renumbers the sheet so every row still points
    ''' at the same site.
    ''' </summary>
    Private Sub RetireCoordSiteTableau(ByVal index As Integer)
        ' Every index cell above the removed position drops by one. For example, removing position
        ' 1 turns cells 2 and 3 into 1 and 2, so they still match the shifted array.
        For i As Integer = 0 To FPS_SITE_ADDRESS_Sheet1.RowCount - 1
            If FPS_SITE_ADDRESS_Sheet1.Cells(i, FPS_COL_VENDOR_SITE_INDEX).Value > index Then
                FPS_SITE_ADDRESS_Sheet1.Cells(i, FPS_COL_VENDOR_SITE_INDEX).Value -= 1
            End If
        Next i
        ' Items and states after index move one slot left together. When index is the last
        ' position, the loop does not run.
        For i As Integer = index + 1 To Vendor.CoordSite.GetUpperBound(0)
            Vendor.CoordSite(i - 1) = Vendor.CoordSite(i)
            EtatsCoordonnees(i - 1) = EtatsCoordonnees(i)
        Next
        ' Removing the only element leaves Nothing rather than an empty array, which is the form
        ' the null checks elsewhere expect.
        If Vendor.CoordSite.GetUpperBound(0) > 0 Then
            ReDim Preserve Vendor.CoordSite(Vendor.CoordSite.GetUpperBound(0) - 1)
        Else
            Vendor.CoordSite = Nothing
        End If
        ' This assumes EtatsCoordonnees has the same length as CoordSite, so both shrink by one.
        If EtatsCoordonnees.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsCoordonnees(EtatsCoordonnees.GetUpperBound(0) - 1)
        Else
            EtatsCoordonnees = Nothing
        End If
    End Sub

    Private Function SaveSheetIndex(ByVal sheet As FarPoint.Win.Spread.SheetView, ByVal col As Integer) As Integer()
        ' With zero rows this declares res(-1), which is an empty array rather than Nothing.
        Dim res(sheet.RowCount - 1) As Integer
        For i As Integer = 0 To sheet.RowCount - 1
            ' An empty index cell becomes 0 through CInt.
            res(i) = CInt(sheet.Cells(i, col).Value)
        Next
        Return res
    End Function

    Private Sub RestaureSheetIndex(ByVal sheet As FarPoint.Win.Spread.SheetView, ByVal col As Integer, ByVal index() As Integer)
        ' A Nothing snapshot leaves the sheet as it is.
        If index Is Nothing Then Exit Sub
        ' Math.Min limits the copy to the rows that exist both now and in the snapshot, in case
        ' rows were added or removed since.
        For i As Integer = 0 To Math.Min(sheet.RowCount, index.Length) - 1
            sheet.Cells(i, col).Value = index(i)
        Next
    End Sub

    ''' <summary>
    ''' Snapshot of the index column of each sheet, one entry per row.
    ''' </summary>
    Private Sub SaveIndex()
        ' Each snapshot is one integer per sheet row, in row order, and RestaurationIndex writes
        ' them back to the same rows.
        IndexCoordonnees = SaveSheetIndex(FPS_SITE_ADDRESS_Sheet1, FPS_COL_VENDOR_SITE_INDEX)
        IndexContact = SaveSheetIndex(FPS_CONTACT_Sheet1, FPS_COL_VENDOR_CONTACT_INDEX)
        IndexTrans = SaveSheetIndex(FPS_FORWARDAGENT_Sheet1, FPS_COL_VENDOR_FORWARDAGENT_INDEX)
        IndexCertification = SaveSheetIndex(FPS_CERTIFICATION_Sheet1, FPS_COL_VENDOR_CERTIFICATION_INDEX)
        IndexCatalogue = SaveSheetIndex(FPS_PRICELIST_Sheet1, FPS_COL_VENDOR_PRICELIST_INDEX)
        IndexDistributeurDe = SaveSheetIndex(FPS_DISTRIBUTOR_FOR_Sheet1, FPS_COL_VENDOR_DISTRIBUTOR_FOR_INDEX)
        IndexDistribuePar = SaveSheetIndex(FPS_REPRESENTED_BY_Sheet1, FPS_COL_VENDOR_REPRESENTED_BY_INDEX)
    End Sub

    Private Sub RestaurationIndex()
        RestaureSheetIndex(FPS_SITE_ADDRESS_Sheet1, FPS_COL_VENDOR_SITE_INDEX, IndexCoordonnees)
        RestaureSheetIndex(FPS_CONTACT_Sheet1, FPS_COL_VENDOR_CONTACT_INDEX, IndexContact)
        RestaureSheetIndex(FPS_FORWARDAGENT_Sheet1, FPS_COL_VENDOR_FORWARDAGENT_INDEX, IndexTrans)
        RestaureSheetIndex(FPS_CERTIFICATION_Sheet1, FPS_COL_VENDOR_CERTIFICATION_INDEX, IndexCertification)
        RestaureSheetIndex(FPS_PRICELIST_Sheet1, FPS_COL_VENDOR_PRICELIST_INDEX, IndexCatalogue)
        RestaureSheetIndex(FPS_DISTRIBUTOR_FOR_Sheet1, FPS_COL_VENDOR_DISTRIBUTOR_FOR_INDEX, IndexDistributeurDe)
        RestaureSheetIndex(FPS_REPRESENTED_BY_Sheet1, FPS_COL_VENDOR_REPRESENTED_BY_INDEX, IndexDistribuePar)
    End Sub

    ''' <summary>
    ''' A Nothing state array stays Nothing, so a collection that had no states still has none after
    ''' a restore.
    ''' </summary>
    Private Shared Function CloneEtats(ByVal etats As Etat()) As Etat()
        If etats Is Nothing Then Return Nothing
        Return DirectCast(etats.Clone, Etat())
    End Function

    ''' <summary>
    ''' The Etat arrays hold only values, so Clone gives snapshots later edits cannot change.
    ''' </summary>
    Private Sub SaveEtats()
        EtatsCoordonneesSave = CloneEtats(EtatsCoordonnees)
        EtatsContactsSave = CloneEtats(EtatsContacts)
        EtatsTransitairesSave = CloneEtats(EtatsTransitaires)
        EtatsCertificationsSave = CloneEtats(EtatsCertifications)
        EtatsCatalogueSave = CloneEtats(EtatsCatalogue)
        EtatsCatalogueReparationSave = CloneEtats(EtatsCatalogueReparation)
        EtatsDistributeurDeSave = CloneEtats(EtatsDistributeurDe)
        EtatsDistribueParSave = CloneEtats(EtatsDistribuePar)
    End Sub

    ''' <summary>
    ''' The saved arrays are cloned again rather than assigned, so edits after a restore do not
    ''' alter the snapshot and a later failure can restore again.
    ''' </summary>
    Private Sub RestaurationEtats()
        EtatsCoordonnees = CloneEtats(EtatsCoordonneesSave)
        EtatsContacts = CloneEtats(EtatsContactsSave)
        EtatsTransitaires = CloneEtats(EtatsTransitairesSave)
        EtatsCertifications = CloneEtats(EtatsCertificationsSave)
        EtatsCatalogue = CloneEtats(EtatsCatalogueSave)
        EtatsCatalogueReparation = CloneEtats(EtatsCatalogueReparationSave)
        EtatsDistributeurDe = CloneEtats(EtatsDistributeurDeSave)
        EtatsDistribuePar = CloneEtats(EtatsDistribueParSave)
    End Sub

    ''' <summary>
    ''' Takes any Array so that every item type can share it. For example, three items give three
    ''' Inchange states, and Nothing gives Nothing.
    ''' </summary>
    Private Shared Function EtatsInchanges(ByVal items As Array) As Etat()
        If items Is Nothing Then Return Nothing
        Dim res(items.Length - 1) As Etat
        For i As Integer = 0 To res.GetUpperBound(0)
            res(i) = Etat.Inchange
        Next
        Return res
    End Function

    ''' <summary>
    ''' After a save, every remaining item is the new baseline.
    ''' </summary>
    Private Sub ReinitEtats()
        ' Only state arrays that already existed are rebuilt. Each is sized from the matching
        ' Vendor array, and it becomes Nothing if that array is Nothing.
        If EtatsCoordonnees IsNot Nothing Then EtatsCoordonnees = EtatsInchanges(Vendor.CoordSite)
        If EtatsContacts IsNot Nothing Then EtatsContacts = EtatsInchanges(Vendor.Contact)
        If EtatsTransitaires IsNot Nothing Then EtatsTransitaires = EtatsInchanges(Vendor.Transitaires)
        If EtatsCertifications IsNot Nothing Then EtatsCertifications = EtatsInchanges(Vendor.Certifications)
        If EtatsCatalogue IsNot Nothing Then EtatsCatalogue = EtatsInchanges(Vendor.Catalogue)
        If EtatsDistributeurDe IsNot Nothing Then EtatsDistributeurDe = EtatsInchanges(Vendor.DistributeurDe)
        If EtatsDistribuePar IsNot Nothing Then EtatsDistribuePar = EtatsInchanges(Vendor.DistribuePar)
    End Sub

    ''' <summary>
    ''' Clearing ChangementCoordPrinc means the next save drops the main address again unless it is
    ''' edited.
    ''' </summary>
    Private Sub ReinitBooleensChangement()
        Changement = False
        ChangementCoordPrinc = False
        ChangementCoordSite = False
        ChangementContact = False
        ChangementTrans = False
        ChangementCertification = False
        ChangementCatalogue = False
        ChangementCatalogueReparation = False
        ChangementCategory = False
        ChangementDistributeurDe = False
        ChangementDistribuePar = False
    End Sub

    ''' <summary>
    ''' Clears every tab's DejaActive flag, which the tab handlers called in EnregistreVendor run
    ''' after.
    ''' </summary>
    Private Sub ReinitEtatsOnglets()
        TABCONTACTDejaActive = False
        TABFORWARDAGENTDejaActive = False
        TABSITEDejaActive = False
        TABREPRESENTEDBYDejaActive = False
        TABDISTRIBUTORFORDejaActive = False
        TABCERTIFICATIONDejaActive = False
        TABPRICELISTDejaActive = False
        TABREPAIRPRICELISTDejaActive = False
        TABCATEGORYDejaActive = False
        TABRFQDejaActive = False
        TABORDERSDejaActive = False
        TABINVOICEDejaActive = False
        TABRODejaActive = False
        TABEODejaActive = False
    End Sub

#End Region


#Region "Comptes transitaires"

    ''' <summary>
    ''' Shows the accounts of forwarding agent IndexTransitaire in its grid row: an image and the
    ''' account labels as the cell note, or a plain cell when it has none.
    ''' </summary>
    Private Sub AfficheComptes(ByVal IndexTransitaire As Integer)
        ' -1 means no row was found, and the method then leaves the sheet untouched.
        Dim IndexLigne As Integer = -1
        ' Sheet rows and array positions need not match: the row is found by its index cell.
        For i As Integer = 0 To FPS_FORWARDAGENT_Sheet1.RowCount - 1
            If CInt(FPS_FORWARDAGENT_Sheet1.Cells(i, FPS_COL_VENDOR_FORWARDAGENT_INDEX).Value) = IndexTransitaire Then
                IndexLigne = i
                Exit For
            End If
        Next
        If IndexLigne < 0 Then Exit Sub
        Dim cell As FarPoint.Win.Spread.Cell = FPS_FORWARDAGENT_Sheet1.Cells(IndexLigne, FPS_COL_VENDOR_FORWARDAGENT_ACCOUNT)
        ' IndexTransitaire is a position in Vendor.Transitaires, which is the value the row's
        ' index cell holds.
        Dim comptes = Me.Vendor.Transitaires(IndexTransitaire).Comptes
        If comptes IsNot Nothing AndAlso comptes.Length > 0 Then
            Dim cellGeneralType As New FarPoint.Win.Spread.CellType.GeneralCellType
            ' The account marker image is right-aligned in the cell background. It comes from the
            ' form's resources under the name Certif.
            cellGeneralType.BackgroundImage = New FarPoint.Win.Picture(CType(images.GetObject("Certif"), System.Drawing.Image))
            cellGeneralType.BackgroundImage.AlignHorz = FarPoint.Win.HorizontalAlignment.Right
            cell.CellType = cellGeneralType
            Dim libelles As New List(Of String)
            For Each c In comptes
                libelles.Add(c.Libelle)
            Next
            ' Each account label takes one line of the note. For example, two accounts give their
            ' labels joined by a single CrLf.
            cell.Note = String.Join(vbCrLf, libelles.ToArray)
        Else
            ' A fresh GeneralCellType and a Nothing note remove the image and the labels left by
            ' an earlier display.
            cell.CellType = New FarPoint.Win.Spread.CellType.GeneralCellType
            cell.Note = Nothing
        End If
    End Sub

#End Region

#Region "Retours des fenêtres filles"

    ''' <summary>
    ''' A confirmed address window adds its site (index -1) or updates the site it was opened
    ''' with. A site name may appear only once: a duplicate keeps the window open.
    ''' </summary>
    Private Sub FRM_ADDRESS_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim FRM As FRM_Address = CType(sender, FRM_Address)
        ' Any result other than Yes closes the window without changing the vendor.
        If FRM.DialogResult <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Dim coord As TalvoVia.Third.CCoordonnees = FRM.Coordonnees
        ' A row counts as a duplicate when its name matches but its index differs. An edited site
        ' can keep its own name, while for a new site (index -1) any name match blocks it.
        For j As Integer = 0 To FPS_SITE_ADDRESS_Sheet1.RowCount - 1
            If CStr(FPS_SITE_ADDRESS_Sheet1.Cells(j, FPS_COL_VENDOR_SITE_NAME).Value) = coord.NomSite _
               AndAlso CInt(FPS_SITE_ADDRESS_Sheet1.Cells(j, FPS_COL_VENDOR_SITE_INDEX).Value) <> FRM.indexCoordonnee Then
                Dim FRMErreur As New FRM_InfoErreur(ressource.GetString("Title_Address"), ressource.GetString("Error_ExistingAddress"), 0, FRM_InfoErreur.MessageErreurIcone.Warning)
                FRMErreur.ShowDialog()
                FRMErreur.Dispose()
                ' Cancelling the Closing event keeps the address window open so that the user can
                ' change the name.
                e.Cancel = True
                Exit Sub
            End If
        Next
        If FRM.indexCoordonnee = -1 Then
            AjouterCoordSite(coord)
        Else
            ' The array entry is replaced first; ModifierCoordSite then refreshes the grid row for
            ' that position.
            Vendor.CoordSite(FRM.indexCoordonnee) = coord
            ModifierCoordSite(FRM.indexCoordonnee, coord)
        End If
    End Sub

    Private Sub AjouterCoordSite(ByVal Coordonnee As TalvoVia.Third.CCoordonnees)
        If Vendor.CoordSite Is Nothing Then
            ' The first site creates a one-slot array; later sites grow it by one with Preserve.
            ReDim Vendor.CoordSite(0)
        Else
            ReDim Preserve Vendor.CoordSite(Vendor.CoordSite.GetUpperBound(0) + 1)
        End If
        Dim Index As Integer = Vendor.CoordSite.GetUpperBound(0)
        Vendor.CoordSite(Index) = Coordonnee
        ' ReDim Preserve also works when EtatsCoordonnees is Nothing, and it keeps the states the
        ' same length as CoordSite.
        ReDim Preserve EtatsCoordonnees(Index)
        ' The Change state keeps the new site through RetireElementsInchanges, so it is sent to
        ' the web service.
        EtatsCoordonnees(Index) = Etat.Change

        ' The old RowCount is the position of the row added next.
        Dim Ligne As Integer = FPS_SITE_ADDRESS_Sheet1.RowCount
        FPS_SITE_ADDRESS_Sheet1.RowCount += 1
        ' The index cell links the row to its array position. RetireCoordSiteTableau renumbers it
        ' and other methods search for it.
        FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_VENDOR_SITE_INDEX).Value = Index
        FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_VENDOR_SITE_NAME).Value = Coordonnee.NomSite
        FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_VENDOR_SITE_PHONE).Value = Coordonnee.Tel
        FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_VENDOR_SITE_FAX).Value = Coordonnee.Fax
        FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_VENDOR_SITE_MAIL).Value = Coordonnee.Mail
        FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_VENDOR_SITE_CITY).Value = Coordonnee.Ville
        FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_VENDOR_SITE_DEFAULT).Value = Coordonnee.Defaut
        FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_VENDOR_SITE_CURRENCY).Value = Coordonnee.IDDevise
        FPS_SITE_ADDRESS_Sheet1.Cells(Ligne, FPS_COL_VENDOR_SITE_VAT).Value = Coordonnee.IDTVA

        AjouteXElementsCompteur(FPS_SITE_ADDRESS_FILTRE_Sheet1, 1)
        ChangementCoordSite = True
        Changement = True
    End Sub

    ''' <summary>
    ''' K_CONTACT_NEW as index marks a new contact; any other value is the contact to replace.
    ''' </summary>
    Public Sub FRM_CONTACT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim FRM As FRM_Contact = CType(sender, FRM_Contact)
        If FRM.DialogResult <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Dim Contact As TalvoVia.Third.CContact = FRM.GetContact
        ' A new contact is appended; otherwise the index gives the array entry and the grid row to
        ' replace.
        If FRM.GetindexContact = K_CONTACT_NEW Then
            AjouterContact(Contact)
            ' The new contact's IDContact is recorded only when m_IDContactFromIndex has been
            ' created.
            If m_IDContactFromIndex IsNot Nothing Then m_IDContactFromIndex.Add(Contact.IDContact)
        Else
            Vendor.Contact(FRM.GetindexContact) = Contact
            ModifierContact(FRM.GetindexContact, Contact)
        End If
    End Sub

    ''' <summary>
    ''' The address chosen in the site list opens as a new site of this vendor (its name is not
    ''' copied); FRM_ADDRESS_Closing adds it when confirmed.
    ''' </summary>
    Private Sub DuplicateAddressToSite(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Only the first selected ID is used.
        Dim liste As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If liste Is Nothing OrElse liste.Count = 0 Then Exit Sub
        Dim CoordDuplicate As TalvoVia.Third.CCoordonnees = CopieAdresse(CInt(liste(0)), "F"c, ressource.GetString("Title_Vendor"))
        ' Index -1 makes FRM_ADDRESS_Closing add the copy as a new site, after its duplicate name
        ' check.
        Dim frm_Address As New FRM_Address(Etat.Nouveau, CoordDuplicate, -1, TBX_CODE.Text & " - " & TBX_NAME.Text, True)
        frm_Address.MdiParent = Me.MdiParent
        frm_Address.FenetreParent = Me
        AddHandler frm_Address.Closing, AddressOf FRM_ADDRESS_Closing
        ' The window is tracked in FenetresEnfants only when open() returns True.
        If frm_Address.open() Then FenetresEnfants.Add(frm_Address)
    End Sub

    ''' <summary>
    ''' The vendors chosen in the list become distributors of this one.
    ''' </summary>
    Private Sub FRM_LISTE_REPRESENTEDBY_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim selected As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        ' An empty or Nothing selection adds nothing.
        If selected IsNot Nothing AndAlso selected.Count > 0 Then AjouterDistribuePar(selected)
    End Sub

    ''' <summary>
    ''' Opens the vendor of the active "represented by" row, read only.
    ''' </summary>
    Private Sub CTXMNU_REPRESENTEDBY_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Without rows or an active row there is no index to read.
        If FPS_REPRESENTED_BY_Sheet1.RowCount = 0 OrElse FPS_REPRESENTED_BY_Sheet1.ActiveRowIndex < 0 Then Exit Sub
        ' The array position comes from the row's index cell, not from the row number.
        Dim index As Integer = CInt(FPS_REPRESENTED_BY_Sheet1.Cells(FPS_REPRESENTED_BY_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_REPRESENTED_BY_INDEX).Value)
        ' CreateForm can return Nothing, and only a form it does create is tracked as a child.
        Dim frm As FRM_VENDOR = FRM_VENDOR.CreateForm(SPM_Core.Module1.ModeOuverture.Consultation, Vendor.DistribuePar(index).IDTiers, Me)
        If frm IsNot Nothing Then FenetresEnfants.Add(frm)
    End Sub

#End Region
End Class
