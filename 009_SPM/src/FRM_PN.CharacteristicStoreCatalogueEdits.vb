' Keeps a part number's effectivities, characteristics, stores and price-list lines in step across
' three places: the PN arrays, the parallel Etats* state arrays, and the rows of the matching
' spread sheets. Each sheet row stores, in its INDEX column, the position of its item in the PN
' array, so sorting rows does not break the link. The Retire*Tableau helpers renumber those INDEX
' cells when an item is taken out. Removing an item the service reports as already stored only
' blanks its text and sets its state to Change, and the item stays in both arrays. Every edit
' raises Changement plus the matching Changement* flag.
Imports VB = Microsoft.VisualBasic
Imports TalvoVia
Imports System.ComponentModel
Imports System.Web.Services.Protocols
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

Partial Public Class FRM_PN
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument


#Region "Modifications dans les différents spreads"

    ''' <summary>
    ''' Asks rs_PN whether this effectivity already exists for PN.IDRef. If it does, the element
    ''' stays in PN.Effectivite and EtatsEffectivites with its text blanked and its state set to
    ''' Change. If it does not, the element is taken out of the arrays. Only a SoapException is
    ''' caught and shown. DebutAttente and FinAttente bracket the whole call.
    ''' </summary>
    Private Sub SupprimerEffectivite(ByVal index As Integer)
        Dim temp As CPN.SEffectivite
        DebutAttente()
        Try
            If SPM_Core.Module1.rs_PN.EffectiviteDejaPresente(PN.IDRef, PN.Effectivite(index).IDEffectivite) = True Then
                'l'effectivité est a supprimer  mais non encore validée, donc déjà présente en base :
                'on doit la supprimer de la base lors de la sauvegarde ultérieure
                temp = PN.Effectivite(index)
                temp.Effectivite = ""
                PN.Effectivite(index) = temp
                EtatsEffectivites(index) = Etat.Change
                ChangementEffectivite = True
                Changement = True
            Else
                'l'effectivité n'a pas encore été validée, donc pas présente en base :
                'On la supprime juste du tableau
                RetireEffectiviteTableau(index)
            End If
        Catch ex As SoapException
            Dim Er As New FRM_Erreur(ressource.GetString("Error_RemovingEffectivity"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
            Er.ShowDialog()
            Er.Dispose()
        End Try
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Grows PN.Caracteristiques by one and fills the new slot from rs_PN.getCharacteristic.
    ''' EtatsCaracteristiques is then sized to match, and a sheet row is appended that points at the
    ''' new slot. A failed lookup leaves the arrays, the sheet and the change flags as they were.
    ''' </summary>
    Private Sub AjouterCaracteristique(ByVal IDCaracteristique As Integer)

        Dim Combo As CSpreadCombo
        Dim Ligne As Integer
        Dim IndexCarac As Integer
        Dim Valeurs() As ComboItem


        ' Nothing means no characteristics yet, so a one-element array is created. Otherwise the
        ' array is extended. Example: elements 0..2 give upper bound 3, and the new characteristic
        ' goes at index 3.
        If PN.Caracteristiques Is Nothing Then
            ReDim PN.Caracteristiques(0)
        Else
            ReDim Preserve PN.Caracteristiques(PN.Caracteristiques.GetUpperBound(0) + 1)
        End If
        IndexCarac = PN.Caracteristiques.GetUpperBound(0)
        PN.Caracteristiques(IndexCarac) = New CPN.SCaracteristique
        Try
            ' A failed lookup removes the new element again and is reported.
            PN.Caracteristiques(IndexCarac).Caracteristique = SPM_Core.Module1.rs_PN.getCharacteristic(IDCaracteristique)
        Catch ex As Exception
            ' IndexCarac 0 means the new element was the only one, so the array goes back to
            ' Nothing. This matches the Is Nothing test used when adding.
            If IndexCarac > 0 Then
                ReDim Preserve PN.Caracteristiques(IndexCarac - 1)
            Else
                PN.Caracteristiques = Nothing
            End If
            Dim Er As New FRM_Erreur(ressource.GetString("Error_GettingCharacteristicInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
            Er.ShowDialog()
            Er.Dispose()
            Exit Sub
        End Try
        ' The state array is resized only after a successful lookup, so it always has the same
        ' upper bound as PN.Caracteristiques.
        ReDim Preserve EtatsCaracteristiques(IndexCarac)
        EtatsCaracteristiques(IndexCarac) = Etat.Change
        Ligne = FPS_CHARACTERISTIC_Sheet1.RowCount
        FPS_CHARACTERISTIC_Sheet1.RowCount += 1
        ' This equals IndexCarac. The INDEX cell is what later code uses to find the array element
        ' from a sheet row.
        FPS_CHARACTERISTIC_Sheet1.Cells(Ligne, FPS_COL_PN_CARACT_INDEX).Value = PN.Caracteristiques.GetUpperBound(0)
        FPS_CHARACTERISTIC_Sheet1.Cells(Ligne, FPS_COL_PN_CARACT_IDCARACT).Value = PN.Caracteristiques(IndexCarac).Caracteristique.IDCaracteristique
        FPS_CHARACTERISTIC_Sheet1.Cells(Ligne, FPS_COL_PN_CARACT_LIBELLE).Value = PN.Caracteristiques(IndexCarac).Caracteristique.Caracteristique

        ' Only list-type characteristics get a combo in the value cell. Its items are built one
        ' per value, so values 0..3 give ComboItems 0..3 carrying IDValeur and Libelle.
        If PN.Caracteristiques(IndexCarac).Caracteristique.Liste Then
            ReDim Valeurs(PN.Caracteristiques(IndexCarac).Caracteristique.Valeurs.GetUpperBound(0))
            For i As Integer = 0 To PN.Caracteristiques(IndexCarac).Caracteristique.Valeurs.GetUpperBound(0) Step 1
                Valeurs(i) = New ComboItem
                Valeurs(i).m_ID = PN.Caracteristiques(IndexCarac).Caracteristique.Valeurs(i).IDValeur
                Valeurs(i).m_Libelle = PN.Caracteristiques(IndexCarac).Caracteristique.Valeurs(i).Libelle
            Next i
            Combo = New CSpreadCombo(Valeurs, -1)
            FPS_CHARACTERISTIC_Sheet1.Cells(Ligne, FPS_COL_PN_CARACT_VALUE).CellType = Combo
        End If
        ChangementCaracteristique = True
        Changement = True

    End Sub

    ''' <summary>
    ''' Removes element index from PN.Caracteristiques and EtatsCaracteristiques together. Example:
    ''' elements 0..3, remove 1. Rows holding 2 and 3 become 1 and 2, array elements 2 and 3 move
    ''' down to 1 and 2, and the upper bound drops to 2.
    ''' </summary>
    Private Sub RetireCaracteristiqueTableau(ByVal index As Integer)
        For i As Integer = 0 To FPS_CHARACTERISTIC_Sheet1.RowCount - 1 Step 1
            ' Only rows pointing past the removed element are renumbered. The removed element's
            ' own row keeps its value.
            If FPS_CHARACTERISTIC_Sheet1.Cells(i, FPS_COL_PN_CARACT_INDEX).Value > index Then
                FPS_CHARACTERISTIC_Sheet1.Cells(i, FPS_COL_PN_CARACT_INDEX).Value -= 1
            End If
        Next i

        ' Each later element and its state move down one slot, so both arrays keep sharing
        ' indices.
        For j As Integer = index + 1 To PN.Caracteristiques.GetUpperBound(0) Step 1
            PN.Caracteristiques(j - 1) = PN.Caracteristiques(j)
            EtatsCaracteristiques(j - 1) = EtatsCaracteristiques(j)
        Next j
        ' With a single element left, the array becomes Nothing rather than empty, so the add
        ' methods see it through their Is Nothing test.
        If PN.Caracteristiques.GetUpperBound(0) > 0 Then
            ReDim Preserve PN.Caracteristiques(PN.Caracteristiques.GetUpperBound(0) - 1)
        Else
            PN.Caracteristiques = Nothing
        End If
        ' The state array is shrunk independently. It relies on having the same upper bound as the
        ' data array.
        If EtatsCaracteristiques.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsCaracteristiques(EtatsCaracteristiques.GetUpperBound(0) - 1)
        Else
            EtatsCaracteristiques = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Works like effectivity removal. A stored characteristic is kept and its label blanked with
    ''' state Change, and an unsaved one is taken out of the arrays.
    ''' </summary>
    Private Sub SupprimerCaracteristique(ByVal index As Integer)
        Dim temp As CPN.SCaracteristique
        DebutAttente()
        Try
            If SPM_Core.Module1.rs_PN.CaracteristiqueDejaPresente(PN.IDRef, PN.Caracteristiques(index).Caracteristique.IDCaracteristique) = True Then
                'la caracteristique est a supprimer  mais non encore validée, donc déjà présente en base
                temp = PN.Caracteristiques(index)
                temp.Caracteristique.Caracteristique = ""
                PN.Caracteristiques(index) = temp
                EtatsCaracteristiques(index) = Etat.Change
                ChangementCaracteristique = True
                Changement = True
            Else
                'la caracteristique n'a pas encore été validée, donc pas présente en base : On la supprime juste du tableau
                RetireCaracteristiqueTableau(index)
            End If
        Catch ex As SoapException
            Dim Er As New FRM_Erreur(ressource.GetString("Error_RemovingCharacteristic"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
            Er.ShowDialog()
            Er.Dispose()
        End Try
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Adds a store without any service lookup. The name is built as Code &amp; " - " &amp; Nom, so
    ''' "A1" and "Main" give "A1 - Main". The location id is always set to 1.
    ''' </summary>
    Private Sub AjouterDepot(ByVal IDDepot As Integer, ByVal Code As String, ByVal Nom As String)
        Dim Ligne As Integer
        Dim IndexDepot As Integer

        If PN.Depots Is Nothing Then
            ReDim PN.Depots(0)
        Else
            ReDim Preserve PN.Depots(PN.Depots.GetUpperBound(0) + 1)
        End If
        IndexDepot = PN.Depots.GetUpperBound(0)
        PN.Depots(IndexDepot) = New CPN.SStore
        PN.Depots(IndexDepot).IDDepot = IDDepot
        PN.Depots(IndexDepot).Nom = Code & " - " & Nom
        PN.Depots(IndexDepot).IDLocalisation = 1
        ReDim Preserve EtatsDepots(IndexDepot)
        EtatsDepots(IndexDepot) = Etat.Change
        Ligne = FPS_STORES_Sheet1.RowCount
        FPS_STORES_Sheet1.RowCount += 1
        ' The array position is written before the sort below, so the row still finds its store
        ' wherever the sort puts it.
        FPS_STORES_Sheet1.Cells(Ligne, FPS_COL_PN_STORES_INDEX).Value = IndexDepot
        FPS_STORES_Sheet1.Cells(Ligne, FPS_COL_PN_STORES_IDSTORE).Value = PN.Depots(IndexDepot).IDDepot
        FPS_STORES_Sheet1.Cells(Ligne, FPS_COL_PN_STORES_NAME).Value = PN.Depots(IndexDepot).Nom
        FPS_STORES_Sheet1.Cells(Ligne, FPS_COL_PN_STORES_IDLOCATION).Value = PN.Depots(IndexDepot).IDLocalisation

        ' Rows are re-sorted by name after every add, so a new store's row index is not its array
        ' index.
        FPS_STORES_Sheet1.SortRows(FPS_COL_PN_STORES_NAME, True, True)
        ChangementDepots = True
        Changement = True
    End Sub

    ''' <summary>
    ''' Same renumber, shift and shrink steps as for characteristics, applied to the store sheet,
    ''' PN.Depots and EtatsDepots.
    ''' </summary>
    Private Sub RetireDepotTableau(ByVal index As Integer)
        For i As Integer = 0 To FPS_STORES_Sheet1.RowCount - 1 Step 1
            If FPS_STORES_Sheet1.Cells(i, FPS_COL_PN_STORES_INDEX).Value > index Then
                FPS_STORES_Sheet1.Cells(i, FPS_COL_PN_STORES_INDEX).Value -= 1
            End If
        Next i

        For j As Integer = index + 1 To PN.Depots.GetUpperBound(0) Step 1
            PN.Depots(j - 1) = PN.Depots(j)
            EtatsDepots(j - 1) = EtatsDepots(j)
        Next j
        If PN.Depots.GetUpperBound(0) > 0 Then
            ReDim Preserve PN.Depots(PN.Depots.GetUpperBound(0) - 1)
        Else
            PN.Depots = Nothing
        End If
        If EtatsDepots.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsDepots(EtatsDepots.GetUpperBound(0) - 1)
        Else
            EtatsDepots = Nothing
        End If
    End Sub

    ''' <summary>
    ''' A store the service reports as stored keeps its slot, with Nom blanked and state Change.
    ''' Otherwise it is taken out of the arrays.
    ''' </summary>
    Private Sub SupprimerDepot(ByVal index As Integer)
        Dim temp As CPN.SStore
        DebutAttente()
        Try
            If SPM_Core.Module1.rs_PN.DepotDejaPresent(PN.IDRef, PN.Depots(index).IDDepot) = True Then
                'le dépot est a supprimer  mais non encore validée, donc déjà présente en base
                temp = PN.Depots(index)
                temp.Nom = ""
                PN.Depots(index) = temp
                EtatsDepots(index) = Etat.Change
                ChangementDepots = True
                Changement = True
            Else
                'le dépot n'a pas encore été validé, donc par présent en base : On la supprime juste du tableau
                RetireDepotTableau(index)
            End If
        Catch ex As SoapException
            Dim Er As New FRM_Erreur(ressource.GetString("Error_RemovingStore"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
            Er.ShowDialog()
            Er.Dispose()
        End Try
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Builds a new CPriceList from the PN's own identity fields plus the given vendor, dated now.
    ''' It marks the line Change and appends a row carrying its array index. That row then gets a
    ''' default condition and the PN's base unit of measure.
    ''' </summary>
    Private Sub AjouterLigneCat(ByVal LignePNTrouve As Integer, ByVal IDTiers As Integer, ByVal Code As String, ByVal Nom As String)
        Dim Colonne As Integer
        Dim Ligne As Integer
        Dim IndexPN As Integer
        Dim Existe As Integer
        Dim ValCode As String

        If PN.Catalogue Is Nothing Then
            ReDim PN.Catalogue(0)
        Else
            ReDim Preserve PN.Catalogue(PN.Catalogue.GetUpperBound(0) + 1)
        End If
        IndexPN = PN.Catalogue.GetUpperBound(0)
        PN.Catalogue(IndexPN) = New CPriceList
        PN.Catalogue(IndexPN).IDRef = PN.IDRef
        PN.Catalogue(IndexPN).IDDescription = PN.IDDescription
        PN.Catalogue(IndexPN).Description = PN.Description
        PN.Catalogue(IndexPN).PN = PN.PN
        PN.Catalogue(IndexPN).IDTiers = IDTiers
        PN.Catalogue(IndexPN).Code = Code
        PN.Catalogue(IndexPN).Nom = Nom
        PN.Catalogue(IndexPN).DatePrix = Date.Now
        ReDim Preserve EtatsCatalogue(PN.Catalogue.GetUpperBound(0))
        EtatsCatalogue(PN.Catalogue.GetUpperBound(0)) = Etat.Change

        Ligne = FPS_PRICELIST_Sheet1.RowCount
        FPS_PRICELIST_Sheet1.RowCount += 1
        FPS_PRICELIST_Sheet1.Cells(Ligne, FPS_COL_PN_PRICELIST_INDEX).Value = IndexPN
        ' The INDEX cell's text is captured before sorting. After the sort it is the only way to
        ' find where the new row landed.
        ValCode = FPS_PRICELIST_Sheet1.Cells(Ligne, FPS_COL_PN_PRICELIST_INDEX).Text

        FPS_PRICELIST_Sheet1.Cells(Ligne, FPS_COL_PN_PRICELIST_VENDORCODE).Value = PN.Catalogue(IndexPN).Code
        FPS_PRICELIST_Sheet1.Cells(Ligne, FPS_COL_PN_PRICELIST_VENDORNAME).Value = PN.Catalogue(IndexPN).Nom
        FPS_PRICELIST_Sheet1.Cells(Ligne, FPS_COL_PN_PRICELIST_PRICE_DATE).Value = PN.Catalogue(IndexPN).DatePrix
        FPS_PRICELIST_Sheet1.Cells(Ligne, FPS_COL_PN_PRICELIST_COND).Value = GetIDConditionDefaut()
        FPS_PRICELIST_Sheet1.Cells(Ligne, FPS_COL_PN_PRICELIST_UOM).Value = PN.IDUOMBase
        FPS_PRICELIST_Sheet1.SortRows(FPS_COL_PN_PRICELIST_VENDORCODE, True, True)

        ' Searches the INDEX column, from row 0 to the last row, for the captured text. Example: a
        ' new line with index 2 whose vendor code sorts first is found at row 0, so Existe is 0.
        ' That row is then made the only selection and checked by VerifPriceList.
        FPS_PRICELIST.Search(0, ValCode, False, True, False, False, 0, FPS_COL_PN_PRICELIST_INDEX, FPS_PRICELIST_Sheet1.RowCount - 1, FPS_COL_PN_PRICELIST_INDEX, Existe, Colonne)
        FPS_PRICELIST_Sheet1.ClearSelection()
        FPS_PRICELIST_Sheet1.ActiveRowIndex = Existe
        FPS_PRICELIST_Sheet1.AddSelection(Existe, -1, 1, -1)
        VerifPriceList(Existe, False)
        'Changement du compteur
        AjouteXElementsCompteur(FPS_PRICELIST_FILTRE_Sheet1, 1)

        ChangementCatalogue = True
        Changement = True
    End Sub

    ''' <summary>
    ''' Finds the vendor (IDTiers) of the line at sheet row Ligne through its INDEX cell. It then
    ''' rewrites the vendor code and name cells of every row whose catalogue line has that same
    ''' IDTiers, and re-sorts by vendor code because the code may have changed.
    ''' </summary>
    Private Sub ModifierLigneCat(ByVal Ligne As Integer, ByVal Vendor As Third.CVendor)
        Dim IDTiers As Integer
        Dim i As Integer
        IDTiers = PN.Catalogue(FPS_PRICELIST_Sheet1.Cells(Ligne, FPS_COL_PN_PRICELIST_INDEX).Value).IDTiers
        For i = 0 To FPS_PRICELIST_Sheet1.RowCount - 1 Step 1
            If PN.Catalogue(FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_INDEX).Value).IDTiers = IDTiers Then
                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_VENDORCODE).Value = Vendor.Code
                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_VENDORNAME).Value = Vendor.Nom
            End If
        Next i
        FPS_PRICELIST_Sheet1.SortRows(FPS_COL_PN_PRICELIST_VENDORCODE, True, True)
    End Sub

    ''' <summary>
    ''' Unlike the other removals, the decision here comes from IDPrixCat rather than from a service
    ''' call: 0 means the price line has not been stored.
    ''' </summary>
    Private Sub SupprimerLigneCat(ByVal Index As Integer)
        If PN.Catalogue(Index).IDPrixCat = 0 Then
            'Si le prix n'est pas en base de données, on le supprime des tableaux
            RetireLigneCatTableau(Index)
        Else
            'Si le prix est déjà en base de données, on le marque pour suppression
            PN.Catalogue(Index).Code = Nothing
            EtatsCatalogue(Index) = Etat.Change
            ' The line's IDPrixCat key is dropped from m_IDPrixCatFromIndex, while the line itself
            ' stays in PN.Catalogue.
            m_IDPrixCatFromIndex.Remove(PN.Catalogue(Index).IDPrixCat)
            ChangementCatalogue = True
            Changement = True
        End If

        'Changement du compteur
        AjouteXElementsCompteur(FPS_PRICELIST_FILTRE_Sheet1, -1)
    End Sub


    ''' <summary>
    ''' Same renumber, shift and shrink steps applied to the price-list sheet, PN.Catalogue and
    ''' EtatsCatalogue.
    ''' </summary>
    Private Sub RetireLigneCatTableau(ByVal index As Integer)
        For i As Integer = 0 To FPS_PRICELIST_Sheet1.RowCount - 1 Step 1
            If FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_INDEX).Value > index Then
                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_PN_PRICELIST_INDEX).Value -= 1
            End If
        Next i

        For j As Integer = index + 1 To PN.Catalogue.GetUpperBound(0) Step 1
            PN.Catalogue(j - 1) = PN.Catalogue(j)
            EtatsCatalogue(j - 1) = EtatsCatalogue(j)
        Next j
        If PN.Catalogue.GetUpperBound(0) > 0 Then
            ReDim Preserve PN.Catalogue(PN.Catalogue.GetUpperBound(0) - 1)
        Else
            PN.Catalogue = Nothing
        End If
        If EtatsCatalogue.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsCatalogue(EtatsCatalogue.GetUpperBound(0) - 1)
        Else
            EtatsCatalogue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Attaches icons to each context menu of the form through MenuExtender2.
    ''' </summary>
    Private Sub AfficheIcones()
        AjouteIcones(CTXMNU_ALTERNATE, MenuExtender2)
        AjouteIcones(CTXMNU_KIT, MenuExtender2)
        AjouteIcones(CTXMNU_UOM, MenuExtender2)
        AjouteIcones(CTXMNU_QUOTATION, MenuExtender2)
        AjouteIcones(CTXMNU_REQUISITION, MenuExtender2)
        AjouteIcones(CTXMNU_STORES, MenuExtender2)
        AjouteIcones(CTXMNU_EFFECTIVITY, MenuExtender2)
        AjouteIcones(CTXMNU_CHARACTERISTIC, MenuExtender2)
        AjouteIcones(CTXMNU_RFQ, MenuExtender2)
        AjouteIcones(CTXMNU_PO, MenuExtender2)
        AjouteIcones(CTXMNU_PRICELIST, MenuExtender2)
        AjouteIcones(CTXMNU_HISTORY, MenuExtender2)

        AjouteIcones(CTXMNU_STORE_DETAILS, MenuExtender2)
        AjouteIcones(CTXMNU_CustomerInvoice, MenuExtender2)
        AjouteIcones(CTXMNU_VendorInvoice, MenuExtender2)
    End Sub

    ' Calcul le volume de la PN à partir des champs Length, Width et Height du tab Items
    ' Si ModeBox = True alors le calcul est fait à partir des champs du tab Logistics
    Private Sub CalculVolume(ByVal ModeBox As Boolean)
        ' The volume is computed only when all three boxes hold text, and any blank box clears the
        ' result. Example: 2 × 1.5 × 0.4 gives "1.200". Text that Convert.ToDecimal cannot parse
        ' throws, and nothing here catches it.
        If ModeBox = True Then
            If TBX_BOX_LENGTH.Text <> "" AndAlso TBX_BOX_WIDTH.Text <> "" AndAlso TBX_BOX_HEIGHT.Text <> "" Then
                TBX_BOX_VOLUME.Text = Format(Convert.ToDecimal(TBX_BOX_LENGTH.Text) * Convert.ToDecimal(TBX_BOX_WIDTH.Text) * Convert.ToDecimal(TBX_BOX_HEIGHT.Text), "#0.000")
            Else
                TBX_BOX_VOLUME.Text = ""
            End If
        Else
            If TBX_LENGTH.Text <> "" AndAlso TBX_WIDTH.Text <> "" AndAlso TBX_HEIGHT.Text <> "" Then
                TBX_VOLUME.Text = Format(Convert.ToDecimal(TBX_LENGTH.Text) * Convert.ToDecimal(TBX_WIDTH.Text) * Convert.ToDecimal(TBX_HEIGHT.Text), "#0.000")
            Else
                TBX_VOLUME.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Condition of a new price line: the first of the conditions list (0 when it is empty).
    ''' </summary>
    Private Function GetIDConditionDefaut() As Integer
        ' The guard keeps row 0 from being read on an empty table. Otherwise the first row's id is
        ' taken as-is, so the row order decides the default.
        If DonneesStandard.Conditions.Rows.Count = 0 Then Return 0
        Return DonneesStandard.Conditions(0).id
    End Function
#End Region ' Modifications dans les différents spreads

End Class
