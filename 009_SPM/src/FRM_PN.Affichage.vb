Imports FarPoint.Win.Spread
Imports TalvoVia
Imports SPM_Core
Imports SPM.Module1

''' <summary>
''' Chargement de la fiche PN et affichage des onglets que le serveur remplit (magasins, UOM,
''' caractéristiques, catalogue fournisseurs, devis, réquisitions, RFQ, PO, factures, photos), sur le modèle
''' de RefreshForm, des fonctions Ajouter* de la fiche et des mêmes onglets de FRM_RequisitionInfos.
''' </summary>
Partial Public Class FRM_PN

#Region "Chargement"

    ''' <summary>
    ''' Load runs in a fixed order. ChargementEnCours is raised before any grid is filled, so
    ''' cell-change handlers such as FPS_UOM_Sheet1_CellChanged return at once while values are
    ''' written in code. It is lowered only at the very end, after Changement has been reset, so
    ''' nothing done while loading counts as an edit by the user.
    ''' </summary>
    Private Sub FRM_PN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DebutAttente()
        ChargementEnCours = True
        InitStyle(Me)
        InitConstantes()
        MiseEnFormeSpread()
        InitChampsObligatoires()
        InitErrorProvider()
        AfficheIcones()
        ' The manufacturer box searches the vendor list and hands its choice to PN.IDFabricant.
        TBX_Manufacturer.initControl(AddressOf ManufacturerChange, False)

        ' For any opening other than creation, the PN is reread from the server using only the
        ' IDRef of the current object. ReinitEtatsOnglets then clears the first-activation flags,
        ' so every tab is reread for this PN. AfficheInfosPN needs the new PN, so it must come
        ' after the read.
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then
            ' The returned object replaces PN entirely. Any member of the previous object other
            ' than IDRef is lost here.
            PN = rs_PN.getInfosFormPN(PN.IDRef, User.IDUser, Nothing, True)
            ReinitEtatsOnglets()
            InitCombos(False)
            AfficheInfosPN(False)
        Else
            ' Un PN nouveau n'a pas encore de liste d'UOM : elle est lue sur le serveur.
            InitCombos(True)
            GetUOMBase()
        End If

        InitMenus()
        InitModeOuverture()
        AfficheOngletActifHaut()
        AfficheOngletActifBas()
        ' The flag is reset after the menus, the opening mode and the active tabs have been shown,
        ' so any change they flagged is discarded. A form that was just loaded therefore starts
        ' unchanged.
        Changement = False
        ChargementEnCours = False
        ' FinAttente closes the wait state opened by DebutAttente at the top of Load.
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' This is the callback given to TBX_Manufacturer.initControl. It only stores the chosen vendor
    ''' id in PN.IDFabricant.
    ''' </summary>
    Private Sub ManufacturerChange(ByVal idTiers As Integer)
        PN.IDFabricant = idTiers
    End Sub

    ''' <summary>
    ''' Copie des index de colonnes de la grille des composants (décalés ensuite par
    ''' AjouteColonnesCaracteristiques, qui y ajoute une colonne par caractéristique des composants) ;
    ''' la colonne ISSUPPLIER est la dernière du catalogue.
    ''' </summary>
    Private Sub InitConstantes()
        ' Each saved index is copied back from Constantes on every call. A load therefore starts
        ' from the same base column positions, whatever shifting was done to the grid before.
        SAVE_FPS_COL_PN_KIT_RANG = Constantes.FPS_COL_PN_KIT_RANG
        SAVE_FPS_COL_PN_KIT_INDEX = Constantes.FPS_COL_PN_KIT_INDEX
        SAVE_FPS_COL_PN_KIT_IDREF = Constantes.FPS_COL_PN_KIT_IDREF
        SAVE_FPS_COL_PN_KIT_PN = Constantes.FPS_COL_PN_KIT_PN
        SAVE_FPS_COL_PN_KIT_QTY = Constantes.FPS_COL_PN_KIT_QTY
        SAVE_FPS_COL_PN_KIT_UOM = Constantes.FPS_COL_PN_KIT_UOM
        SAVE_FPS_COL_PN_KIT_CHARACTERISTIC = Constantes.FPS_COL_PN_KIT_CHARACTERISTIC
        ' There are no characteristic columns yet, so the count is zero and TabCaracteristiques
        ' starts empty.
        FPS_COL_PN_KIT_NBCHARACTERISTIC = 0
        TabCaracteristiques = New ArrayList
        ' The isSupplier column sits just after the certification button column. For example, if
        ' the button is column 14, isSupplier is column 15. AfficheInfosCatalogue writes into this
        ' index.
        m_idIsSupplier = Constantes.FPS_COL_PN_PRICELIST_CERTIF_BUTTON + 1
    End Sub

    ''' <summary>
    ''' Onglets du haut lus à leur première activation (ReinitEtatsOnglets remet les drapeaux).
    ''' </summary>
    Private Sub AfficheOngletHaut()
        ' Only the tab that is currently selected is examined. Once its flag is set, later
        ' activations keep whatever the grid shows until ReinitEtatsOnglets clears the flag. The
        ' flag is set even when the read inside reported an error.
        If TAB_PN.SelectedTab Is TAB_STORES AndAlso Not TABSTORESDejaActive Then
            AfficheInfosDepots()
            TABSTORESDejaActive = True
        ElseIf TAB_PN.SelectedTab Is TAB_UOM AndAlso Not TABUOMDejaActive Then
            AfficheInfosUOM()
            TABUOMDejaActive = True
        ElseIf TAB_PN.SelectedTab Is TAB_CHARACTERISTIC AndAlso Not TABCHARACTERISTICDejaActive Then
            AfficheInfosCaracteristiques()
            TABCHARACTERISTICDejaActive = True
        ElseIf TAB_PN.SelectedTab Is TAB_PICTURES AndAlso Not TabPicturesDejaActive Then
            ' The pictures tab hands the PN id to UsR_PictureList1 and does no reading here.
            UsR_PictureList1.initRef(PN.IDRef)
            TabPicturesDejaActive = True
        End If
    End Sub

    ''' <summary>
    ''' Onglets du bas (documents du PN) lus à leur première activation.
    ''' </summary>
    Private Sub AfficheOngletBas()
        ' The same first-activation rule applies to the document tabs at the bottom: one branch
        ' per call, chosen by the selected tab.
        If TAB_ORDERS.SelectedTab Is TAB_QUOTATION AndAlso Not TABQUOTATIONDejaActive Then
            AfficheInfosQuotation()
            TABQUOTATIONDejaActive = True
        ElseIf TAB_ORDERS.SelectedTab Is TAB_REQUISITION AndAlso Not TABREQUISITIONDejaActive Then
            AfficheInfosRequisition()
            TABREQUISITIONDejaActive = True
        ElseIf TAB_ORDERS.SelectedTab Is TAB_RFQ AndAlso Not TABRFQDejaActive Then
            AfficheInfosRFQ()
            TABRFQDejaActive = True
        ElseIf TAB_ORDERS.SelectedTab Is TAB_PO AndAlso Not TABPODejaActive Then
            AfficheInfosPO()
            TABPODejaActive = True
        ElseIf TAB_ORDERS.SelectedTab Is TAB_VENDORS AndAlso Not TABVENDORSDejaActive Then
            ' The vendors tab shows PN.Catalogue, which was read with the PN, so no server call is
            ' made at this point.
            AfficheInfosCatalogue()
            TABVENDORSDejaActive = True
        ElseIf TAB_ORDERS.SelectedTab Is TAB_CUSTOMERINVOICE AndAlso Not tabCustomerInvoiceDejaActive Then
            AfficheInfosFacturesClient()
            tabCustomerInvoiceDejaActive = True
        ElseIf TAB_ORDERS.SelectedTab Is TAB_VENDORINVOICE AndAlso Not tabVendorInvoiceDejaActive Then
            AfficheInfosFacturesFournisseur()
            tabVendorInvoiceDejaActive = True
        End If
    End Sub

#End Region

#Region "Magasins"

    ''' <summary>
    ''' Les magasins du PN (PN.Depots, lus avec la fiche) et le détail de son stock.
    ''' </summary>
    Private Sub AfficheInfosDepots()
        ' The caller's flag is saved and restored at the end. When this runs during Load, the flag
        ' stays True on exit. When it runs on a tab activation, the flag goes back to False.
        Dim Chargement As Boolean = ChargementEnCours
        ChargementEnCours = True
        ' The grid is emptied first, so a PN whose Depots is Nothing shows no rows.
        FPS_STORES_Sheet1.RowCount = 0
        If PN.Depots IsNot Nothing Then
            ' EtatsDepots gets one state per depot, all Inchange. For example, three depots give
            ' an upper bound of 2, which means three rows and INDEX values 0 to 2.
            ReDim EtatsDepots(PN.Depots.GetUpperBound(0))
            FPS_STORES_Sheet1.RowCount = PN.Depots.GetUpperBound(0) + 1
            For i As Integer = 0 To PN.Depots.GetUpperBound(0)
                EtatsDepots(i) = Etat.Inchange
                ' The INDEX column keeps the row's position in PN.Depots, which links the grid row
                ' back to its depot.
                FPS_STORES_Sheet1.Cells(i, FPS_COL_PN_STORES_INDEX).Value = i
                FPS_STORES_Sheet1.Cells(i, FPS_COL_PN_STORES_IDSTORE).Value = PN.Depots(i).IDDepot
                FPS_STORES_Sheet1.Cells(i, FPS_COL_PN_STORES_IDLOCATION).Value = PN.Depots(i).IDLocalisation
                FPS_STORES_Sheet1.Cells(i, FPS_COL_PN_STORES_NAME).Value = PN.Depots(i).Nom
                FPS_STORES_Sheet1.Cells(i, FPS_COL_PN_STORES_LOCATION).Value = PN.Depots(i).Localisation
                FPS_STORES_Sheet1.Cells(i, FPS_COL_PN_STORES_STOCK_QTY).Value = PN.Depots(i).QteStock
                FPS_STORES_Sheet1.Cells(i, FPS_COL_PN_STORES_DIS_QTY).Value = PN.Depots(i).QteDiscrepancy
                FPS_STORES_Sheet1.Cells(i, FPS_COL_PN_STORES_BOOKED_QTY).Value = PN.Depots(i).QteRes
                FPS_STORES_Sheet1.Cells(i, FPS_COL_PN_STORES_ORD_QTY).Value = PN.Depots(i).QteCmd
                FPS_STORES_Sheet1.Cells(i, FPS_COL_PN_STORES_MIN_QTY).Value = PN.Depots(i).QteMin
                FPS_STORES_Sheet1.Cells(i, FPS_COL_PN_STORES_MAX_QTY).Value = PN.Depots(i).QteMax
                FPS_STORES_Sheet1.Cells(i, FPS_COL_PN_STORES_PROC_QTY).Value = PN.Depots(i).QteReappro
            Next
        End If

        Try
            ' The stock details are read from the server on every call. The certification column
            ' is filled only when the returned DataSet has a Certifications table.
            Dim DataSet As DataSet = rs_PN.getDetailsStock(PN.IDRef, "PN_STOREDETAILS", Nothing, User.IDUser, True)
            FPS_STORES_DETAILS_Sheet1.DataSource = DataSet
            If DataSet.Tables.Contains("Certifications") Then AfficheCertifications(DataSet, FPS_STORES_DETAILS_Sheet1, FPS_COL_PN_STORES_DETAILS_CERTIFICATION)
        Catch ex As Exception
            ' On an error the message is shown, and the details grid keeps its previous DataSource
            ' because the binding line was skipped.
            Dim frm_Error As New FRM_Erreur(ressource.GetString("Error_GettingStockInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
            frm_Error.ShowDialog()
            frm_Error.Dispose()
        End Try
        ChargementEnCours = Chargement
    End Sub

#End Region

#Region "UOM"

    ''' <summary>
    ''' Les autres UOM du PN : une ligne « valeur de base  UOM de base =  valeur  UOM », comme
    ''' AjouterUOM les écrit.
    ''' </summary>
    Private Sub AfficheInfosUOM()
        Dim Chargement As Boolean = ChargementEnCours
        ChargementEnCours = True
        Try
            ' Unlike the depots, the UOM list is reread from the server on each call and replaces
            ' PN.UOM. If the read fails, the grid is rebuilt from the list PN.UOM already held.
            PN.UOM = rs_PN.getInfosOtherUOM(PN.IDRef, "PN_UOM", Nothing, User.IDUser, True)
        Catch ex As Exception
            Dim frm_Error As New FRM_Erreur(ressource.GetString("Error_GettingUOM"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
            frm_Error.ShowDialog()
            frm_Error.Dispose()
        End Try
        FPS_UOM_Sheet1.RowCount = 0
        If PN.UOM IsNot Nothing Then
            ReDim EtatsUOM(PN.UOM.GetUpperBound(0))
            FPS_UOM_Sheet1.RowCount = PN.UOM.GetUpperBound(0) + 1
            For i As Integer = 0 To PN.UOM.GetUpperBound(0)
                EtatsUOM(i) = Etat.Inchange
                FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_INDEX).Value = i
                FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_IDUOM).Value = PN.UOM(i).IDUOM
                FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_BASEVALUE).Value = PN.UOM(i).COEFBASE
                ' Every row shows the base UOM followed by " =", for example "KG =", between the
                ' base value and the value.
                FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_BASE).Value = PN.UOMBase & " ="
                FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_VALUE).Value = PN.UOM(i).COEFUOM
                FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_LIBELLE).Value = PN.UOM(i).UOM
                FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_DIVISIBLE).Value = PN.UOM(i).Divisible
            Next
        End If
        ' The conversion columns are computed from the grid cells that were just written, not from
        ' PN.UOM.
        UpdateDisplayConversion()
        ChargementEnCours = Chargement
    End Sub

    ''' <summary>
    ''' Saisie dans la grille des UOM (valeur de base, valeur, divisible) : l'UOM de PN (colonne
    ''' INDEX) la reprend, sa valeur en UOM pour une UOM de base (VALEUR = valeur / valeur de base,
    ''' que lit la sauvegarde) suit, puis les conversions sont réaffichées. Un nouveau coefficient
    ''' demande la conversion des quantités : obligatoire si des documents utilisent cette UOM,
    ''' conseillée sinon.
    ''' </summary>
    Private Sub FPS_UOM_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_UOM_Sheet1.CellChanged
        ' Values written in code while loading are ignored. Only the base value, value and
        ' divisible columns are handled.
        If ChargementEnCours Then Exit Sub
        If e.Column <> FPS_COL_PN_UOM_BASEVALUE AndAlso e.Column <> FPS_COL_PN_UOM_VALUE AndAlso e.Column <> FPS_COL_PN_UOM_DIVISIBLE Then Exit Sub
        ' INDEX gives the position in PN.UOM, so the edit reaches the right CUOM even if the row
        ' order changes.
        Dim Index As Integer = CInt(FPS_UOM_Sheet1.Cells(e.Row, FPS_COL_PN_UOM_INDEX).Value)
        Dim Saisie As Object = FPS_UOM_Sheet1.Cells(e.Row, e.Column).Value
        Dim UOM As CUOM = PN.UOM(Index)
        Select Case e.Column
            Case FPS_COL_PN_UOM_BASEVALUE
                ' An empty cell arrives as DBNull and is stored as 0. An empty Divisible cell is
                ' stored as False.
                UOM.COEFBASE = CDec(ConvertDBNull(Saisie, 0D))
            Case FPS_COL_PN_UOM_VALUE
                UOM.COEFUOM = CDec(ConvertDBNull(Saisie, 0D))
            Case Else
                UOM.Divisible = CBool(ConvertDBNull(Saisie, False))
        End Select
        ' The row is marked Change, and both flags are raised so that the save knows UOM rows were
        ' edited.
        EtatsUOM(Index) = Etat.Change
        ChangementUOM = True
        Changement = True
        ' Divisible does not affect the coefficients, so neither the ratio nor the conversion
        ' display needs updating.
        If e.Column = FPS_COL_PN_UOM_DIVISIBLE Then Exit Sub

        ' The ratio is the value divided by the base value, and 0 when the base is 0. For example,
        ' a base value of 2 and a value of 24 give 12.
        Dim Valeur As Decimal = If(UOM.COEFBASE = 0, 0D, UOM.COEFUOM / UOM.COEFBASE)
        If Valeur <> UOM.Valeur Then
            UOM.Valeur = Valeur
            ' A ratio that really changed asks the server whether documents use this UOM. If they
            ' do, the conversion becomes mandatory. Otherwise it is only advised, and only when no
            ' level was set yet, so a mandatory level is never lowered.
            If rs_PN.isDocUsingThisUom(PN.IDRef, UOM.IDUOM) Then
                setChangementUOM(typeChangementUOM.obligatoire)
            ElseIf m_typeChangementUOM = typeChangementUOM.aucun Then
                setChangementUOM(typeChangementUOM.conseillee)
            End If
        End If
        UpdateDisplayConversion()
    End Sub

    ''' <summary>
    ''' Colonnes de conversion de chaque UOM : CONV1 « 1 UOM de base = x UOM », CONV2 « 1 UOM = y
    ''' UOM de base », d'après la valeur de base (COEFBASE) et la valeur (COEFUOM) de la ligne.
    ''' </summary>
    Private Sub UpdateDisplayConversion()
        ' Every row is recomputed from its grid cells. With a base value of 2, a value of 24, base
        ' "KG" and UOM "BOX", CONV1 reads "1 KG = 12 BOX" and CONV2 reads "1 BOX = 0.083333 KG".
        For i As Integer = 0 To FPS_UOM_Sheet1.RowCount - 1
            Dim Base As Decimal = CDec(ConvertDBNull(FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_BASEVALUE).Value, 0))
            Dim Valeur As Decimal = CDec(ConvertDBNull(FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_VALUE).Value, 0))
            Dim UOM As String = CStr(FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_LIBELLE).Value)
            ' If either coefficient is zero, both texts are cleared instead of dividing by zero.
            If Base = 0 OrElse Valeur = 0 Then
                FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_CONV1).Value = Nothing
                FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_CONV2).Value = Nothing
            Else
                ' Results are rounded to six decimals, and the "0.######" format drops trailing
                ' zeros, so 12.000000 is shown as 12.
                FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_CONV1).Value = "1 " & PN.UOMBase & " = " & Math.Round(Valeur / Base, 6).ToString("0.######") & " " & UOM
                FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_CONV2).Value = "1 " & UOM & " = " & Math.Round(Base / Valeur, 6).ToString("0.######") & " " & PN.UOMBase
            End If
        Next
    End Sub

#End Region

#Region "Caractéristiques"

    ''' <summary>
    ''' Les caractéristiques du PN, une ligne par élément de PN.Caracteristiques dans l'ordre (la
    ''' ligne sert d'index à FPS_CHARACTERISTIC_Sheet1_CellChanged), comme AjouterCaracteristique.
    ''' </summary>
    Private Sub AfficheInfosCaracteristiques()
        Dim Chargement As Boolean = ChargementEnCours
        ChargementEnCours = True
        Try
            ' The characteristics are reread from the server on each call. If the read fails, the
            ' rows are rebuilt from the previous PN.Caracteristiques.
            PN.Caracteristiques = rs_PN.getInfosCharacteristic(PN.IDRef)
        Catch ex As Exception
            Dim frm_Error As New FRM_Erreur(ressource.GetString("Error_GettingCharacteristicInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
            frm_Error.ShowDialog()
            frm_Error.Dispose()
        End Try
        FPS_CHARACTERISTIC_Sheet1.RowCount = 0
        If PN.Caracteristiques IsNot Nothing Then
            ReDim EtatsCaracteristiques(PN.Caracteristiques.GetUpperBound(0))
            FPS_CHARACTERISTIC_Sheet1.RowCount = PN.Caracteristiques.GetUpperBound(0) + 1
            For i As Integer = 0 To PN.Caracteristiques.GetUpperBound(0)
                EtatsCaracteristiques(i) = Etat.Inchange
                Dim Caracteristique As CCharacteristic = PN.Caracteristiques(i).Caracteristique
                FPS_CHARACTERISTIC_Sheet1.Cells(i, FPS_COL_PN_CARACT_INDEX).Value = i
                FPS_CHARACTERISTIC_Sheet1.Cells(i, FPS_COL_PN_CARACT_IDCARACT).Value = Caracteristique.IDCaracteristique
                FPS_CHARACTERISTIC_Sheet1.Cells(i, FPS_COL_PN_CARACT_LIBELLE).Value = Caracteristique.Caracteristique
                ' Only a list characteristic that has values gets a combo cell, built from their
                ' id and label pairs. Every other row keeps the grid's default cell type.
                If Caracteristique.Liste AndAlso Caracteristique.Valeurs IsNot Nothing Then
                    Dim Valeurs(Caracteristique.Valeurs.GetUpperBound(0)) As ComboItem
                    For j As Integer = 0 To Caracteristique.Valeurs.GetUpperBound(0)
                        Valeurs(j) = New ComboItem
                        Valeurs(j).m_ID = Caracteristique.Valeurs(j).IDValeur
                        Valeurs(j).m_Libelle = Caracteristique.Valeurs(j).Libelle
                    Next
                    FPS_CHARACTERISTIC_Sheet1.Cells(i, FPS_COL_PN_CARACT_VALUE).CellType = New CSpreadCombo(Valeurs, -1)
                End If
                FPS_CHARACTERISTIC_Sheet1.Cells(i, FPS_COL_PN_CARACT_VALUE).Value = PN.Caracteristiques(i).Valeur
            Next
        End If
        ChargementEnCours = Chargement
    End Sub

#End Region

#Region "Catalogue fournisseurs"

    ''' <summary>
    ''' Les lignes du catalogue (PN.Catalogue, lu avec la fiche) ; la colonne INDEX garde la
    ''' position dans PN.Catalogue, que lisent FPS_PRICELIST_Sheet1_CellChanged et la sauvegarde.
    ''' </summary>
    Private Sub AfficheInfosCatalogue()
        Dim Chargement As Boolean = ChargementEnCours
        ChargementEnCours = True
        ' The catalogue comes from the PN already in memory, and only the grid is rebuilt.
        FPS_PRICELIST_Sheet1.RowCount = 0
        If PN.Catalogue IsNot Nothing Then
            FPS_PRICELIST_Sheet1.RowCount = PN.Catalogue.GetUpperBound(0) + 1
            For i As Integer = 0 To PN.Catalogue.GetUpperBound(0)
                Dim Ligne As CPriceList = PN.Catalogue(i)
                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_INDEX).Value = i
                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_VENDORCODE).Value = Ligne.Code
                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_VENDORNAME).Value = Ligne.Nom
                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_COND).Value = Ligne.IDCond
                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_MINQTY).Value = Ligne.BorneMin
                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_MAXQTY).Value = Ligne.BorneMax
                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_UOM).Value = Ligne.IDUOM
                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_UNIT_PRICE).Value = Ligne.Prix
                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_CURRENCY).Value = Ligne.IDDevise
                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_LEAD_TIME).Value = Ligne.Delais
                ' When DatePrix equals its type's default value, the price-date cell is left
                ' empty.
                If Ligne.DatePrix <> Nothing Then FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_PRICE_DATE).Value = Ligne.DatePrix
                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_MOQ).Value = Ligne.MOQ
                FPS_PRICELIST_Sheet1.Cells(i, m_idIsSupplier).Value = Ligne.isSupplier
                ' The certifications of each catalogue line are shown by its position i in
                ' PN.Catalogue.
                afficheCertificationsPriceList(i)
            Next
        End If
        ChargementEnCours = Chargement
    End Sub

#End Region

#Region "Documents du PN"

    ''' <summary>
    ''' Lit une liste de documents du PN (fonction getInfos* de rs_PN) avec le filtre de sa grille,
    ''' traduit les statuts (clés de ressources) et la lie à la grille.
    ''' </summary>
    Private Sub AfficheDocumentsPN(ByVal Lecture As Func(Of String(), DataSet), ByVal Grille As SheetView, ByVal Filtre As SheetView, ByVal MessageErreur As String)
        ' The filter is read from the filter grid only when the wrapped function runs. That
        ' happens inside the Try of the other overload, so an error while building the filter is
        ' reported like a read error.
        AfficheDocumentsPN(Function() Lecture(getTableauFiltre(Filtre, False)), Grille, MessageErreur)
    End Sub

    ''' <summary>
    ''' La même chose pour une liste sans grille de filtre (les factures).
    ''' </summary>
    Private Sub AfficheDocumentsPN(ByVal Lecture As Func(Of DataSet), ByVal Grille As SheetView, ByVal MessageErreur As String)
        Dim DataSet As DataSet
        Try
            ' On a read error the message is shown and the method returns, leaving the grid bound
            ' to its previous data.
            DataSet = Lecture()
        Catch ex As Exception
            Dim frm_Error As New FRM_Erreur(ressource.GetString(MessageErreur), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
            frm_Error.ShowDialog()
            frm_Error.Dispose()
            Exit Sub
        End Try
        ' Each non-null STATUT is looked up as a resource key and replaced only when a resource
        ' exists. A status with no matching resource stays as stored.
        If DataSet.Tables(0).Columns.Contains("STATUT") Then
            For Each Ligne As DataRow In DataSet.Tables(0).Rows
                If Not IsDBNull(Ligne("STATUT")) AndAlso ressource.GetString(CStr(Ligne("STATUT"))) IsNot Nothing Then Ligne("STATUT") = ressource.GetString(CStr(Ligne("STATUT")))
            Next
        End If
        ' Only the first table of the DataSet is bound to the grid.
        Grille.DataSource = DataSet.Tables(0)
    End Sub

    Private Sub AfficheInfosQuotation()
        ' The lambda passes the filter array through and reads PN.IDRef when it runs, so it uses
        ' the PN current at the time of reading.
        AfficheDocumentsPN(Function(Filtre) rs_PN.getInfosQuotation(PN.IDRef, "PN_QUOTATION", Filtre, User.IDUser, False), FPS_QUOTATION_Sheet1, FPS_QUOTATION_FILTRE_Sheet1, "Error_GettingQuotationInfo")
    End Sub

    Private Sub AfficheInfosRequisition()
        AfficheDocumentsPN(Function(Filtre) rs_PN.getInfosRequisition(PN.IDRef, "PN_CUSTORDERS", Filtre, User.IDUser, False), FPS_REQUISITION_Sheet1, FPS_REQUISITION_FILTRE_Sheet1, "Error_GettingRequisitionInfo")
    End Sub

    Private Sub AfficheInfosRFQ()
        AfficheDocumentsPN(Function(Filtre) rs_PN.getInfosRFQ(PN.IDRef, "PN_RFQ", Filtre, User.IDUser, False), FPS_RFQ_Sheet1, FPS_RFQ_FILTRE_Sheet1, "Error_GettingRFQInfo")
    End Sub

    Private Sub AfficheInfosPO()
        AfficheDocumentsPN(Function(Filtre) rs_PN.getInfosPO(PN.IDRef, "PN_VENDORORDERS", Filtre, User.IDUser, False), FPS_PO_Sheet1, FPS_PO_FILTRE_Sheet1, "Error_GettingPOInfo")
    End Sub

    Private Sub AfficheInfosFacturesClient()
        ' Invoices have no filter grid, so the overload without a filter is used.
        AfficheDocumentsPN(Function() rs_PN.getInfosCustomerInvoice(PN.IDRef), FPS_CUSTOMERINVOICE_Sheet1, "Error_GettingInvoiceInfo")
    End Sub

    Private Sub AfficheInfosFacturesFournisseur()
        AfficheDocumentsPN(Function() rs_PN.getInfosVendorInvoice(PN.IDRef), FPS_VENDORINVOICE_Sheet1, "Error_GettingInvoiceInfo")
    End Sub

    ' Fin de la saisie d'un filtre (UpdateQuotationList et les suivantes) : la liste est relue.
    Private Sub Timer_Quotation_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Quotation.Tick
        ' The timer is stopped before the reload, so one tick gives exactly one reread. The tab's
        ' first-activation flag is not consulted here.
        Timer_Quotation.Stop()
        AfficheInfosQuotation()
    End Sub

    Private Sub Timer_CustOrders_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_CustOrders.Tick
        Timer_CustOrders.Stop()
        AfficheInfosRequisition()
    End Sub

    Private Sub Timer_RFQ_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_RFQ.Tick
        Timer_RFQ.Stop()
        AfficheInfosRFQ()
    End Sub

    Private Sub Timer_PO_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_PO.Tick
        Timer_PO.Stop()
        AfficheInfosPO()
    End Sub

#End Region

End Class
