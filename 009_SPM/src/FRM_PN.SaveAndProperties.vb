' Saves the part-number record edited in this form, and keeps the form's state consistent around
' that save. EnregistrePN runs the sequence: it checks the required fields, asks about a change of
' base unit, copies the screen into PN, and takes snapshots of PN, of the per-row state arrays and
' of the grids' index columns. It then drops the unchanged rows and calls EnregistrePartNumber to
' create or modify the record through rs_PN. If the save fails, the snapshots are put back so the
' user can try again; after a provisional save, the record is reloaded and every tab, state array
' and change flag is reset. The checkbox handlers share the ChargementEnCours flag to keep
' serialisation and the unit combine/split options consistent.
Imports SPM.Core
Imports SPM.Invoice
Imports SPM.PartNumber
Imports SPM.Parameters
Imports SPM.AlgoTextiles
Imports DRADEREX.TOOLS
Imports SPM.ParametersTools
Imports SPM.QuoteTools
Imports SPM.Search
Imports SPM.Search.Search
Imports SPM.Kit
Imports SPM.Assembly
Imports SPM.SupplierOrderTools
Imports SPM.PurchaseOrderTools
Imports SPM.SaleOrder
Imports SPM.SaleOrderTools
Imports SPM.PriceListTools
Imports SPM.GroupsTools
Imports SPM.FinancialImpact
Imports SPMStatus_Library
Imports SPM.UserDomainTools
Imports SPM.ExcelTools
Imports SPM.AlgoSyntheseDim
Imports SPM.Tools

Partial Class FRM_PN
    Inherits System.Windows.Forms.Form
    Implements SPM.I_MdiDocument

    ''' <summary>
    ''' Strips every entry whose state is Inchange from PN's collections, so that the save only
    ''' sends new, modified or deleted rows. It runs after EnregistrePN has copied PN into PNSave,
    ''' so a failed save can bring the removed entries back by restoring that copy.
    ''' </summary>
    Private Sub RetireElementsInchanges()

        'Enlève les éléments inchangés de la classe avant l'enregistrement
        Dim i As Integer
        ' j counts the entries removed so far in the current collection. i - j is where original
        ' entry i now sits, provided each removal closes the gap it leaves. Example: the states
        ' Inchange, Modifie, Inchange remove index 0, keep the entry now at 0, and then remove the
        ' entry now at 1.
        Dim j As Integer = 0

        If PN.Potentiels IsNot Nothing Then
            ' A VB For evaluates its upper bound once, so the loop runs over the original length
            ' even though the array shrinks during it.
            For i = 0 To EtatsPotentiels.GetUpperBound(0)
                If EtatsPotentiels(i - j) = Etat.Inchange Then
                    RetirePotentielTableau(i - j)
                    j += 1
                End If
            Next
        End If

        ' j must go back to zero for each collection, because it only counts removals within the
        ' array being walked.
        j = 0
        If PN.Interchanges IsNot Nothing Then
            For i = 0 To EtatsInterchanges.GetUpperBound(0)
                If EtatsInterchanges(i - j) = Etat.Inchange Then
                    RetireInterchangeTableau(i - j)
                    j += 1
                End If
            Next
        End If

        ' This block removes nothing; UOM entries keep all their states.
        j = 0
        If PN.UOM IsNot Nothing Then
            For i = 0 To EtatsUOM.GetUpperBound(0)
            Next
        End If

        j = 0
        If PN.Effectivite IsNot Nothing Then
            For i = 0 To EtatsEffectivites.GetUpperBound(0)
                If EtatsEffectivites(i - j) = Etat.Inchange Then
                    RetireEffectiviteTableau(i - j)
                    j += 1
                End If
            Next
        End If

        j = 0
        If PN.Depots IsNot Nothing Then
            ' The stores state array is checked as well as the collection, because it stays
            ' Nothing until something allocates it, and GetUpperBound on Nothing would throw.
            If EtatsDepots IsNot Nothing Then
                For i = 0 To EtatsDepots.GetUpperBound(0)
                    If EtatsDepots(i - j) = Etat.Inchange Then
                        RetireDepotTableau(i - j)
                        j += 1
                    End If
                Next
            End If
        End If

        j = 0
        If PN.Catalogue IsNot Nothing Then
            For i = 0 To EtatsCatalogue.GetUpperBound(0)
                If EtatsCatalogue(i - j) = Etat.Inchange Then
                    RetireLigneCatTableau(i - j)
                    j += 1
                End If
            Next
        End If

        j = 0
        ' As with the stores, the kit state array can be Nothing while PN holds components, so
        ' both are tested.
        If PN.ComponentsKit IsNot Nothing AndAlso EtatsComponentsKit IsNot Nothing Then
            For i = 0 To EtatsComponentsKit.GetUpperBound(0)
                If EtatsComponentsKit(i - j) = Etat.Inchange Then
                    RetireComponentKitTableau(i - j)
                    j += 1
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Enregistrement du numéro
    ''' </summary>
    ''' <param name="EnregistrementProvisoire">cas où on enregistre pour calculer seulement</param>
    Private Function EnregistrePN(ByVal EnregistrementProvisoire As Boolean) As Boolean
        ' Holds the localized text of the unit-conversion question shown to the user.
        Dim messageExcp As String
        ' Becomes True only when the user accepts the unit conversion. The conversion itself runs
        ' at the end, and only after a successful save.
        Dim BooleanValidUOMChange As Boolean
        ' The function's result is set through its name, and is switched to False by whichever
        ' branch fails.
        EnregistrePN = True
        BooleanValidUOMChange = False
        'On vérifie si l'utilisateur veut enregistrer ses modifications
        InitErrorProvider()
        ' Nothing is saved, and no question is asked, unless the required fields are filled in. If
        ' they are not, the result is False and the cannot-be-saved message follows.
        If VerifChampsObligatoires() Then
            If m_typeChangementUOM <> typeChangementUOM.aucun Then
                ' Demander à l'utilisateur ce qu'il veut faire avant d'enregistrer
                If m_droitConversionUOM AndAlso PN.UOM IsNot Nothing Then
                    Select Case m_typeChangementUOM
                        ' Here conversion is only advised: answering No still saves, just without
                        ' conversion.
                        Case typeChangementUOM.ConversionQuestion
                            messageExcp = GetLocalStr("ConversionUOMConseille")
                            If MessageBox.Show(messageExcp, "Part Number", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                                BooleanValidUOMChange = True
                            End If
                        ' Here conversion is mandatory: answering No ends the function with False
                        ' before any state is touched, and without the cannot-be-saved message.
                        Case typeChangementUOM.ConversionAuto
                            messageExcp = GetLocalStr("ConversionUOMObligatoire")
                            If MessageBox.Show(messageExcp, "Part Number", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                                BooleanValidUOMChange = True
                            Else
                                Return False
                            End If
                        Case Else
                            ' Any other value of m_typeChangementUOM raises an exception, so a new
                            ' kind of unit change has to be handled here.
                            Throw New Exception("FRM_PN.EnregistrePN : type non géré.")
                    End Select
                End If
            End If

            ' Affichage de l'icone d'attente
            DebutAttente()

            'Mise à jour de la classe PN
            MiseAJourClassePN()

            'always do a copy of the class before the save in case of failure
            PNSave = CopyObject(PN)
            ' The grid index columns and the state arrays are captured before
            ' RetireElementsInchanges alters them, so that RestaurationIndex and RestaurationEtats
            ' can put them back.
            SaveIndex()
            SaveEtats()

            ' ModifCatEnCours stays True for the whole save and is cleared on every path that does
            ' not return early.
            ModifCatEnCours = True

            ' The unchanged rows are removed only after the snapshots, because the failure branch
            ' depends on PNSave still holding them.
            RetireElementsInchanges()

            If EnregistrePartNumber() Then
                ' A provisional save keeps the window open on the saved record. The window
                ' switches to modification mode, reloads PN from the server, and rebuilds the
                ' menus, the combos, the display, the state arrays and the tab flags to match what
                ' was stored.
                If EnregistrementProvisoire Then
                    ModeOuverture = ModeOuverture.Modification

                    'Reload PN
                    PN = rs_PN.getInfosFormPN(PN.IDRef, User.IDUser, Nothing, True)

                    ' re-init all the components
                    InitMenus()
                    InitCombos(False)
                    AfficheInfosPN(False)
                    InitModeOuverture()
                    ReinitBooleensChangement()
                    ReinitEtats()
                    ReinitEtatsOnglets()
                    GetCatalogue(False)
                    GetInterchanges(False)
                    ReinitEtatAndDisplayEffectivite()
                    ' The two tab handlers are called directly so that the currently selected tabs
                    ' reload their content from the reloaded PN.
                    TAB_PN_SelectedIndexChanged(Me, New EventArgs)
                    TAB_REF_ORDERS_SelectedIndexChanged(Me, New EventArgs)
                End If
                ' Once a save succeeds, the part number's name box is locked.
                TBX_PN.ReadOnly = True
            Else
                ' If the save fails, PN goes back to the copy taken before the unchanged rows were
                ' removed, and the states and grid indexes go back to their snapshots, so the user
                ' can correct the data and save again.
                PN = PNSave
                RestaurationEtats()
                RestaurationIndex()
                EnregistrePN = False
            End If

            ' Arret de l'icone d'attente
            FinAttente(False)
        Else
            EnregistrePN = False
        End If

        ModifCatEnCours = False

        ' This one message covers every failure path except a declined mandatory conversion, which
        ' has already returned.
        If EnregistrePN = False Then
            MsgBox("Message_CantBeSaved", "Title_PN", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' The base unit is converted on the server only after the record itself has been stored,
        ' using the base unit that was recorded before the change (m_oldBaseUOMid).
        If BooleanValidUOMChange AndAlso EnregistrePN Then
            rs_PN.ConvertUOMBase(PN, m_oldBaseUOMid, User.IDUser)
            Refresh()
        End If

    End Function
    ''' <summary>
    ''' Enregistre le part Number
    ''' </summary>
    Private Function EnregistrePartNumber() As Boolean
        ' Stays 0 if modify throws, so the -1 duplicate test below only reacts to a real answer
        ' from the server.
        Dim resultModif As Integer

        EnregistrePartNumber = True
        'sauvegarder le PN séparemment du reste car nous pouvons sauvegarder le PN en changeant son nom

        'NOUVEAU PN
        If PN.IDRef = 0 Then
            Try
                'sauvegarde du part number en tant que part number
                'la variable générale IDNum prend sa valeur ID
                PN.IDRef = rs_PN.SaveNew(PN, User.IDUser)
                ' DialogResult records the outcome for the window's caller: Yes when stored, No
                ' when refused as a duplicate.
                DialogResult = Windows.Forms.DialogResult.Yes
            Catch excp As Web.Services.Protocols.SoapException
                Dim FRM_Err As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_SavingPN"), excp.Message + Chr(13) + excp.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
                FRM_Err.ShowDialog()
                FRM_Err.Dispose()
                'Enregistrement définitif provoque une erreur, on revient sur nos pas
                EnregistrePartNumber = False
            End Try

            'on vérifie l'existance du couple nom/indice voulu
            If PN.IDRef = -1 Then
                'Ce numero existe deja , on annule donc l'enregistrement
                Dim FRM_InfoErr As FRM_InfoErreur = New FRM_InfoErreur(ressource.GetString("Title_PN"), ressource.GetString("Error_ExistingPN"), PN.IDRef, FRM_InfoErreur.MessageErreurIcone.Error, TalvoVia.Mode.Lecture, False)
                FRM_InfoErr.ShowDialog()
                FRM_InfoErr.Dispose()
                ' IDRef goes back to 0 so that the next attempt is treated as a creation again,
                ' not as a modification of record -1.
                PN.IDRef = 0
                DialogResult = Windows.Forms.DialogResult.No
                EnregistrePartNumber = False
            End If
        Else
            Try
                'CTRL
                resultModif = rs_PN.modify(PN, User.IDUser)
                'on met a jour le nom du PN
                PN.m_PnNameChange = False
                DialogResult = Windows.Forms.DialogResult.Yes
            Catch excp As Web.Services.Protocols.SoapException
                Dim FRM_Err As FRM_Erreur = New FRM_Erreur(ressource.GetString("Error_ModifyingPN"), excp.Message + Chr(13) + excp.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
                FRM_Err.ShowDialog()
                FRM_Err.Dispose()
                EnregistrePartNumber = False
            End Try


            ' A result of -1 means the new name/index pair clashes with an existing record. The
            ' user sees the same duplicate message as in creation.
            If resultModif = -1 Then
                Dim FRM_InfoErr As FRM_InfoErreur = New FRM_InfoErreur(ressource.GetString("Title_PN"), ressource.GetString("Error_ExistingPN"), PN.IDRef, FRM_InfoErreur.MessageErreurIcone.Error, TalvoVia.Mode.Lecture, False)
                FRM_InfoErr.ShowDialog()
                FRM_InfoErr.Dispose()
                DialogResult = Windows.Forms.DialogResult.No
                EnregistrePartNumber = False
            End If

            ' update disability for sale if needed
            If m_availableforsale.Count > 0 Then
                rs_Receipt.setAvailableForSale(m_availableforsale)
            End If
        End If

        ' Reached on every path, whether the save succeeded or failed.
        UpdateRecentDocumentList()

    End Function
    ''' <summary>
    ''' Clears every per-area change flag, so that after a reload the form counts as unmodified.
    ''' </summary>
    Private Sub ReinitBooleensChangement()
        Changement = False
        ChangementInterchange = False
        ChangementPotential = False
        ChangementKit = False
        ChangementUOM = False
        ChangementEffectivite = False
        ChangementCaracteristique = False
        ChangementDepots = False
        ChangementCatalogue = False
    End Sub
    ''' <summary>
    ''' Marks every tab as not yet shown, so each one loads its data again on its next activation.
    ''' </summary>
    Private Sub ReinitEtatsOnglets()
        TABSTORESDejaActive = False
        TABALTERNATEDejaActive = False
        TABKITDejaActive = False
        TABPOTENTIALDejaActive = False
        TABUOMDejaActive = False
        TABREQUISITIONDejaActive = False
        TABQUOTATIONDejaActive = False
        TABHISTORYDejaActive = False
        TABRFQDejaActive = False
        TABPODejaActive = False
        TABVENDORSDejaActive = False
        TABCHARACTERISTICDejaActive = False
        TABVENDORSDejaActive = False
        tabCustomerInvoiceDejaActive = False
        tabVendorInvoiceDejaActive = False
    End Sub
    ''' <summary>
    ''' Resizes each state array that is already allocated to the length of the reloaded collection,
    ''' and marks every entry Inchange. Arrays that are still Nothing are left alone. The
    ''' interchange and catalogue arrays are not reset here.
    ''' </summary>
    Private Sub ReinitEtats()

        'REINITIALISER LES ETATS DES PLAGES
        If EtatsPotentiels IsNot Nothing Then
            ' ReDim without Preserve drops the old states; every slot is then filled explicitly.
            ReDim EtatsPotentiels(PN.Potentiels.GetUpperBound(0))
            Dim i As Integer
            For i = 0 To EtatsPotentiels.GetUpperBound(0)
                EtatsPotentiels(i) = Etat.Inchange
            Next
        End If

        If EtatsComponentsKit IsNot Nothing Then
            ReDim EtatsComponentsKit(PN.ComponentsKit.GetUpperBound(0))
            Dim i As Integer
            For i = 0 To EtatsComponentsKit.GetUpperBound(0)
                EtatsComponentsKit(i) = Etat.Inchange
            Next
        End If

        If EtatsUOM IsNot Nothing Then
            ' If the UOM list has not been loaded, it is fetched from the server before sizing, so
            ' that GetUpperBound has an array to read.
            If PN.UOM Is Nothing Then PN.UOM = webPN.getInfosOtherUOM(PN.IDRef, Nothing, Nothing, User.IDUser, False)
            ReDim EtatsUOM(PN.UOM.GetUpperBound(0))
            Dim i As Integer
            For i = 0 To EtatsUOM.GetUpperBound(0)
                EtatsUOM(i) = Etat.Inchange
            Next
        End If

        If EtatsEffectivites IsNot Nothing Then
            ' Effectivities and characteristics are only resized when PN has a list; otherwise the
            ' old array is kept as it is.
            If PN.Effectivite IsNot Nothing Then
                ReDim EtatsEffectivites(PN.Effectivite.GetUpperBound(0))
                Dim i As Integer
                For i = 0 To EtatsEffectivites.GetUpperBound(0)
                    EtatsEffectivites(i) = Etat.Inchange
                Next
            End If
        End If

        If EtatsCaracteristiques IsNot Nothing Then
            If PN.Caracteristiques IsNot Nothing Then
                ReDim EtatsCaracteristiques(PN.Caracteristiques.GetUpperBound(0))
                Dim i As Integer
                For i = 0 To EtatsCaracteristiques.GetUpperBound(0)
                    EtatsCaracteristiques(i) = Etat.Inchange
                Next
            End If
        End If

        If EtatsDepots IsNot Nothing Then
            ReDim EtatsDepots(PN.Depots.GetUpperBound(0))
            Dim i As Integer
            For i = 0 To EtatsDepots.GetUpperBound(0)
                EtatsDepots(i) = Etat.Inchange
            Next
        End If

    End Sub
    ''' <summary>
    ''' Copies the hidden index column of each grid into an array, so that RestaurationIndex can
    ''' write back the values exactly as they were before a failed save.
    ''' </summary>
    Private Sub SaveIndex()

        Dim i As Integer
        'STOCKAGE DES INDEX DES CELLULES DES FPS POUR UNE ANNULATION D'UNE MODIFICATION
        'STOCKAGE DU KIT
        ReDim IndexComponentsKit(FPS_KIT_Sheet1.RowCount - 1)
        For i = 0 To FPS_KIT_Sheet1.RowCount - 1
            IndexComponentsKit(i) = FPS_KIT_Sheet1.Cells(i, SAVE_FPS_COL_PN_KIT_INDEX).Value
        Next
        'STOCKAGE DES INTERCHANGES
        ReDim IndexInterchanges(FPS_ALTERNATE_Sheet1.RowCount - 1)
        For i = 0 To FPS_ALTERNATE_Sheet1.RowCount - 1
            IndexInterchanges(i) = FPS_ALTERNATE_Sheet1.Cells(i, FPS_COL_PN_ALTERNATE_INDEX).Value
        Next
        'STOCKAGE DES UOM
        ReDim IndexUOM(FPS_UOM_Sheet1.RowCount - 1)
        For i = 0 To FPS_UOM_Sheet1.RowCount - 1
            IndexUOM(i) = FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_INDEX).Value
        Next
        'STOCKAGE DES EFFECTIVITES
        ReDim IndexEffectivites(FPS_EFFECTIVITY_Sheet1.RowCount - 1)
        For i = 0 To FPS_EFFECTIVITY_Sheet1.RowCount - 1
            IndexEffectivites(i) = FPS_EFFECTIVITY_Sheet1.Cells(i, FPS_COL_PN_EFFECTIVITY_INDEX).Value
        Next
        'STOCKAGE DES CARACTERISTIQUES
        ReDim IndexCaracteristiques(FPS_CHARACTERISTIC_Sheet1.RowCount - 1)
        For i = 0 To FPS_CHARACTERISTIC_Sheet1.RowCount - 1
            IndexCaracteristiques(i) = FPS_CHARACTERISTIC_Sheet1.Cells(i, FPS_COL_PN_CARACT_INDEX).Value
        Next
        'STOCKAGE DES DEPOTS
        ReDim IndexDepots(FPS_STORES_Sheet1.RowCount - 1)
        For i = 0 To FPS_STORES_Sheet1.RowCount - 1
            IndexDepots(i) = FPS_STORES_Sheet1.Cells(i, FPS_COL_PN_STORES_INDEX).Value
        Next
        'STOCKAGE DES LIGNE CATALOGUE
        ReDim IndexCatalogue(FPS_PRICELIST_Sheet1.RowCount - 1)
        For i = 0 To FPS_PRICELIST_Sheet1.RowCount - 1
            IndexCatalogue(i) = FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_INDEX).Value
        Next

    End Sub
    ''' <summary>
    ''' Array.Clone gives each snapshot its own array, so later changes to the live state arrays
    ''' leave the snapshots as they were.
    ''' </summary>
    Private Sub SaveEtats()

        'SAUVEGARDE DES ETATS DES PLAGES
        If EtatsPotentiels IsNot Nothing Then EtatsPotentielsSave = EtatsPotentiels.Clone()
        If EtatsComponentsKit IsNot Nothing Then EtatsComponentsKitSave = EtatsComponentsKit.Clone
        If EtatsInterchanges IsNot Nothing Then EtatsInterchangesSave = EtatsInterchanges.Clone
        If EtatsUOM IsNot Nothing Then EtatsUOMSave = EtatsUOM.Clone
        If EtatsEffectivites IsNot Nothing Then EtatsEffectivitesSave = EtatsEffectivites.Clone
        If EtatsCaracteristiques IsNot Nothing Then EtatsCaracteristiquesSave = EtatsCaracteristiques.Clone
        If EtatsDepots IsNot Nothing Then EtatsDepotsSave = EtatsDepots.Clone
        If EtatsCatalogue IsNot Nothing Then EtatsCatalogueSave = EtatsCatalogue.Clone

    End Sub
    ''' <summary>
    ''' Restores from fresh clones, so the snapshots remain intact if the save is tried again and
    ''' fails again.
    ''' </summary>
    Private Sub RestaurationEtats()
        If EtatsPotentielsSave IsNot Nothing Then EtatsPotentiels = EtatsPotentielsSave.Clone()
        If EtatsComponentsKitSave IsNot Nothing Then EtatsComponentsKit = EtatsComponentsKitSave.Clone
        If EtatsInterchangesSave IsNot Nothing Then EtatsInterchanges = EtatsInterchangesSave.Clone
        If EtatsUOMSave IsNot Nothing Then EtatsUOM = EtatsUOMSave.Clone
        If EtatsEffectivitesSave IsNot Nothing Then EtatsEffectivites = EtatsEffectivitesSave.Clone
        If EtatsCaracteristiquesSave IsNot Nothing Then EtatsCaracteristiques = EtatsCaracteristiquesSave.Clone
        If EtatsDepotsSave IsNot Nothing Then EtatsDepots = EtatsDepotsSave.Clone
        If EtatsCatalogueSave IsNot Nothing Then EtatsCatalogue = EtatsCatalogueSave.Clone
    End Sub
    ''' <summary>
    ''' Writes the saved index values back row by row. It relies on each grid still having at most
    ''' the row count it had when SaveIndex ran; an extra row would index past the saved array.
    ''' </summary>
    Private Sub RestaurationIndex()

        Dim i As Integer

        'REMISE A ZERO DES INDEX DU TABLEUR
        For i = 0 To FPS_KIT_Sheet1.RowCount - 1
            FPS_KIT_Sheet1.Cells(i, SAVE_FPS_COL_PN_KIT_INDEX).Value = IndexComponentsKit(i)
        Next
        For i = 0 To FPS_ALTERNATE_Sheet1.RowCount - 1
            FPS_ALTERNATE_Sheet1.Cells(i, FPS_COL_PN_ALTERNATE_INDEX).Value = IndexInterchanges(i)
        Next
        For i = 0 To FPS_UOM_Sheet1.RowCount - 1
            FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_INDEX).Value = IndexUOM(i)
        Next
        For i = 0 To FPS_EFFECTIVITY_Sheet1.RowCount - 1
            FPS_EFFECTIVITY_Sheet1.Cells(i, FPS_COL_PN_EFFECTIVITY_INDEX).Value = IndexEffectivites(i)
        Next
        For i = 0 To FPS_CHARACTERISTIC_Sheet1.RowCount - 1
            FPS_CHARACTERISTIC_Sheet1.Cells(i, FPS_COL_PN_CARACT_INDEX).Value = IndexCaracteristiques(i)
        Next
        For i = 0 To FPS_STORES_Sheet1.RowCount - 1
            FPS_STORES_Sheet1.Cells(i, FPS_COL_PN_STORES_INDEX).Value = IndexDepots(i)
        Next
        For i = 0 To FPS_PRICELIST_Sheet1.RowCount - 1
            FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_INDEX).Value = IndexCatalogue(i)
        Next

    End Sub
    ''' <summary>
    ''' Each box-dimension field is enabled only when Bool is True and the window is not in read
    ''' mode (Lecture), so read mode keeps them disabled whatever Bool says.
    ''' </summary>
    Private Sub EnableBoxDimension(ByVal Bool As Boolean)
        TBX_BOX_LENGTH.Enabled = (Bool = True AndAlso ModeOuverture <> ModeOuverture.Lecture)
        TBX_BOX_HEIGHT.Enabled = (Bool = True AndAlso ModeOuverture <> ModeOuverture.Lecture)
        TBX_BOX_WIDTH.Enabled = (Bool = True AndAlso ModeOuverture <> ModeOuverture.Lecture)
        CBX_BOX_DIM_UNIT.Enabled = (Bool = True AndAlso ModeOuverture <> ModeOuverture.Lecture)
        TBX_BOX_WEIGHT.Enabled = (Bool = True AndAlso ModeOuverture <> ModeOuverture.Lecture)
        CBX_BOX_WEIGHT_UNIT.Enabled = (Bool = True AndAlso ModeOuverture <> ModeOuverture.Lecture)
        TBX_BOX_VOLUME.Enabled = (Bool = True AndAlso ModeOuverture <> ModeOuverture.Lecture)
        TBX_BOX_VOLWEIGHT.Enabled = (Bool = True AndAlso ModeOuverture <> ModeOuverture.Lecture)
    End Sub
#Region "Interface"
    ''' <summary>
    ''' Exposes the opening mode as an Integer and casts it back to ModeOuverture on assignment.
    ''' PNModes holds the matching values for callers.
    ''' </summary>
    Public Property Mode() As Integer
        Get
            Return CInt(Me.ModeOuverture)
        End Get
        Set(ByVal value As Integer)
            Me.ModeOuverture = CType(value, SPM_Core.Module1.ModeOuverture)
        End Set
    End Property

    ''' <summary>
    ''' Sets the identifier on the current PN object; the constructor creates that object, so it is
    ''' never Nothing here.
    ''' </summary>
    Public WriteOnly Property IDPN() As Integer
        Set(ByVal Value As Integer)
            PN.IDRef = Value
        End Set
    End Property

    Public ReadOnly Property GetPN() As Object
        Get
            Return PN
        End Get
    End Property

    Public ReadOnly Property GetModeOuverture() As Integer
        Get
            Return ModeOuverture
        End Get
    End Property

    ''' <summary>
    ''' Reads and writes the IndexKit field unchanged.
    ''' </summary>
    Public Property IndexPNKit() As Integer
        Get
            Return Me.IndexKit
        End Get
        Set(ByVal Value As Integer)
            Me.IndexKit = Value
        End Set
    End Property

    Public Property IndexPNInterchange() As Integer
        Get
            Return Me.IndexInterchange
        End Get
        Set(ByVal Value As Integer)
            Me.IndexInterchange = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores the form that opened this one in FenParent.
    ''' </summary>
    Public WriteOnly Property FenetreParent() As Form
        Set(ByVal Value As Form)
            FenParent = Value
        End Set
    End Property

#End Region


    ''' <summary>
    ''' ChargementEnCours works as a re-entry guard: the handler sets Checked itself, which raises
    ''' CheckedChanged again, and the nested call then does nothing.
    ''' </summary>
    Private Sub CHB_SERIALISED_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHB_SERIALISED.CheckedChanged
        If ChargementEnCours = False Then
            ChargementEnCours = True
            ' Serialisation is refused while the stock quantity is above zero. CInt throws if the
            ' box holds text that is not a number.
            If TBX_STOCK_QTY.Text <> "" AndAlso CInt(TBX_STOCK_QTY.Text) > 0 AndAlso CHB_SERIALISED.Checked = True Then
                MsgBox("Message_PNNotSerializable", "Title_PN", MessageBoxButtons.OK, MessageBoxIcon.Information)
                CHB_SERIALISED.Checked = False
            Else
                ' A serialised part cannot have a combinable or splittable base unit, so the user
                ' either clears both options or cancels, and cancelling unticks serialised again.
                If CHB_SERIALISED.Checked = True AndAlso (CHB_UNITCANBECOMBINED.Checked = True Or CHB_UNITCANBESPLIT.Checked = True) Then
                    If MsgBox("Message_BaseUnitNeedToModified", "Title_PN", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
                        CHB_UNITCANBECOMBINED.Checked = False
                        CHB_UNITCANBESPLIT.Checked = False
                        Changement = True
                    Else
                        CHB_SERIALISED.Checked = False
                    End If
                Else
                    Changement = True
                End If
            End If
            ChargementEnCours = False
            ' The UOM tab's visibility is recomputed after every change made by the user.
            hideTabUOM()
        End If
    End Sub

    Private Sub CHB_UNITCANBECOMBINED_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHB_UNITCANBECOMBINED.CheckedChanged
        If ChargementEnCours = False Then
            ChargementEnCours = True
            ' Combining is refused while the part is serialised.
            If CHB_SERIALISED.Checked = True AndAlso CHB_UNITCANBECOMBINED.Checked = True Then
                MsgBox("Message_ActionImpossibleWhileSerialized", "Title_PN", MessageBoxButtons.OK, MessageBoxIcon.Information)
                CHB_UNITCANBECOMBINED.Checked = False
                ChargementEnCours = False
                Exit Sub
            End If
            ' Splitting needs combining: clearing combine also clears split.
            If CHB_UNITCANBECOMBINED.Checked = False And CHB_UNITCANBESPLIT.Checked = True Then
                CHB_UNITCANBESPLIT.Checked = False
            End If
            Changement = True
            ChargementEnCours = False
        End If
    End Sub

    Private Sub CHB_UNITCANBESPLIT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHB_UNITCANBESPLIT.CheckedChanged
        If ChargementEnCours = False Then
            ChargementEnCours = True
            If CHB_SERIALISED.Checked = True AndAlso CHB_UNITCANBESPLIT.Checked = True Then
                MsgBox("Message_ActionImpossibleWhileSerialized", "Title_PN", MessageBoxButtons.OK, MessageBoxIcon.Information)
                CHB_UNITCANBESPLIT.Checked = False
                ChargementEnCours = False
                Exit Sub
            End If
            ' The same rule from the other side: ticking split also ticks combine. Example:
            ' ticking split alone leaves both options ticked.
            If CHB_UNITCANBESPLIT.Checked = True And CHB_UNITCANBECOMBINED.Checked = False Then
                CHB_UNITCANBECOMBINED.Checked = True
            End If
            Changement = True
            ChargementEnCours = False
        End If
    End Sub
    ''' <summary>
    ''' The change flag is only raised for edits made by the user, not while the form is filling the
    ''' box. The tooltip refreshes in both cases.
    ''' </summary>
    Private Sub RTB_COMMENT_TextChanged(sender As System.Object, e As System.EventArgs) Handles RTB_COMMENT.TextChanged
        If ChargementEnCours = False Then
            Changement = True
        End If
        MiseAJourInfosBulle()
    End Sub

    Private Sub BTN_SAVEREFRESHVENDORS_Click(sender As System.Object, e As System.EventArgs) Handles BTN_SAVEREFRESHVENDORS.Click
        ' A provisional save: it stores the record, then reloads it and redisplays every tab.
        EnregistrePN(True)
    End Sub

    Private Sub RTB_COMMENT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RTB_COMMENT.KeyPress
        ' Typed double quotes are discarded, so they never reach the comment text.
        If e.KeyChar = """" Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Shows this window, or, when another FRM_PN window already shows the same record, brings that one
    ''' forward, disposes this one and returns False. MdiParent must be set first.
    ''' </summary>
    Public Function open() As Boolean
        For Each MDIchild As Form In Me.MdiParent.MdiChildren
            If TypeOf MDIchild Is FRM_PN AndAlso MDIchild IsNot Me Then
                Dim fen As FRM_PN = CType(MDIchild, FRM_PN)
                ' Only stored records (IDRef above 0) are checked for an existing window, so any
                ' number of windows can hold new, unsaved records.
                If PN.IDRef > 0 AndAlso fen.PN.IDRef = Me.PN.IDRef Then
                    Me.Dispose()
                    fen.Activate()
                    If fen.WindowState = FormWindowState.Minimized Then fen.WindowState = FormWindowState.Normal
                    Return False
                End If
            End If
        Next
        Me.Show()
        Return True
    End Function


    ''' <summary>
    ''' Builds the controls and the empty record the window works on.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' PN exists from construction on, so IDPN and open can use it before any record is loaded.
        PN = New CPN
    End Sub


    ''' <summary>
    ''' The context menus as the user's rights on this kind of document allow.
    ''' </summary>
    Private Sub InitMenus()
        AppliqueDroitsMenus(Me, eCategories.Category_PN)
    End Sub


    ''' <summary>
    ''' The modes in which another window opens a part number (its Mode).
    ''' </summary>
    Public Enum PNModes
        ''' <summary>
        ''' Each value equals the matching ModeOuverture member, so a PNModes value can be passed
        ''' straight to the Integer Mode property.
        ''' </summary>
        Consultation = SPM_Core.Module1.ModeOuverture.Consultation
        Modification = SPM_Core.Module1.ModeOuverture.Modification
        Creation = SPM_Core.Module1.ModeOuverture.Creation
    End Enum

    ''' <summary>
    ''' The kinds of potential of a part (CPotentiel.Type): new, overhauled, inspection,
    ''' maintenance.
    ''' </summary>
    Private NotInheritable Class TypePotentiel
        Public Const N As Char = "N"c
        Public Const O As Char = "O"c
        Public Const I As Char = "I"c
        Public Const M As Char = "M"c
    End Class

End Class
