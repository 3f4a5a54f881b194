' Shows a part-number record in the form's tabs and rebuilds the per-row change-tracking state
' behind its grids. AfficheInfosPN can refetch the record from rs_PN, copies it into the
' general-tab controls and the effectivity grid, then calls GetCatalogue and GetInterchanges.
' Those two reset the Etat arrays to Inchange and build position-to-id lists for the catalogue and
' alternates. AfficheInfosInterchange needs m_IDRefFromIndex and PN.Interchanges from
' GetInterchanges, so that call must come first. A failed service call opens an FRM_Erreur dialog,
' and the code then carries on with whatever data it already holds.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Imports System.Web.Services.Protocols
Imports System.Resources

Imports TalvoVia
Imports SPM_Core
Imports AMS_Tools
Imports AMS_Tools.CExcelTools
Imports SPM.Module1

Partial Public Class FRM_PN
    Inherits Form
    Implements I_MdiDocument
#Region "Declaration de variables"

#End Region

    Private Sub MiseEnFormeSpreadHistory(Optional ByVal AfficheDepot As Boolean = False)
    End Sub

#Region "Affichage Info PN"

    ''' <summary>
    ''' Affiche les infos d'un PN dans les autres onglets (non grids)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AfficheInfosPN(Optional ByVal useRS As Boolean = False)
        'Recupération de toutes les infos sur le PN
        'avant l'affichage pour ne pas avoir de saccade
        Try
            ' When useRS is False, no service call is made and the PN object already held is
            ' displayed as it stands. Only SoapException is caught here, so any other failure of
            ' the fetch leaves this method early.
            If useRS Then
                PN = rs_PN.getGeneralInfos(PN.IDRef)
            End If
        Catch except As SoapException
            ' After the dialog closes, display goes on with the previous PN object, so the form
            ' shows the last known data rather than nothing.
            Dim frm_Error As New FRM_Erreur(ressource.GetString("Error_GettingPNInfo"), except.Message & vbCr & except.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
            frm_Error.ShowDialog()
            frm_Error.Dispose()
        End Try

        ' The caption is read from this form's own resources, then the part number and description
        ' are appended, for example "<caption> -- 123-45 - Pump".
        Dim ressourceLocale As New ResourceManager(GetType(FRM_PN))
        Me.Text = ressourceLocale.GetString("$this.Text") & " -- " & PN.PN & " - " & PN.Description
        'onglet general
        TBX_PN.Text = PN.PN
        TBX_DESCRIPTION.Text = PN.Description
        TBX_NHA.Text = PN.NHA
        TBX_Manufacturer.Text = PN.Fabricant

        ' Numeric dimension values are put into text boxes by implicit conversion to String.
        TBX_LENGTH.Text = PN.Dimensions.Longueur
        TBX_WIDTH.Text = PN.Dimensions.Largeur
        TBX_HEIGHT.Text = PN.Dimensions.Hauteur
        TBX_WEIGHT.Text = PN.Dimensions.Poids
        ' The unit id is used directly as the combo index, so the combo's item order must match
        ' the id numbering; an id past the last item makes the SelectedIndex assignment throw.
        CBX_DIM_UNIT.SelectedIndex = PN.Dimensions.IDUniteDimension
        CBX_WEIGHT_UNIT.SelectedIndex = PN.Dimensions.IDUnitePoids
        ' Runs only after the item dimensions and units are set. The False argument is used with
        ' the item fields here, and True is used with the box fields further down.
        CalculVolume(False)
        CalculMasseVolumique(False)
        ' The volume unit label is the dimension unit text with "3" appended, so "cm" becomes
        ' "cm3".
        LBL_VOLUME_UNIT.Text = CBX_DIM_UNIT.Text & "3"
        LBL_VOLWEIGHT_UNIT.Text = CBX_WEIGHT_UNIT.Text

        TBX_BOX_LENGTH.Text = PN.Dimensions.LongueurBoite
        TBX_BOX_WIDTH.Text = PN.Dimensions.LargeurBoite
        TBX_BOX_HEIGHT.Text = PN.Dimensions.HauteurBoite
        TBX_BOX_WEIGHT.Text = PN.Dimensions.PoidsBoite
        CBX_BOX_DIM_UNIT.SelectedIndex = PN.Dimensions.IDUniteDimensionBoite
        CBX_BOX_WEIGHT_UNIT.SelectedIndex = PN.Dimensions.IDUnitePoidsBoite
        ' Same order as for the item: the box fields and units are set first, then the two
        ' calculations run with True.
        CalculVolume(True)
        CalculMasseVolumique(True)
        LBL_BOX_VOLUME_UNIT.Text = CBX_BOX_DIM_UNIT.Text & "3"
        LBL_BOX_VOLWEIGHT_UNIT.Text = CBX_BOX_WEIGHT_UNIT.Text

        ' Box = True checks RDB_BOX, otherwise RDB_CRATE. The crate state is what gets passed on
        ' to EnableBoxDimension.
        If PN.Dimensions.Box Then
            RDB_BOX.Checked = True
        Else
            RDB_CRATE.Checked = True
        End If
        ' Receives True exactly when the record is not flagged as a box.
        EnableBoxDimension(RDB_CRATE.Checked)

        ' Stock, reserved, ordered and non-conforming quantities are display copies only; nothing
        ' here writes them back.
        TBX_STOCK_QTY.Text = PN.QteStock
        TBX_RES_QTY.Text = PN.QteReservee
        TBX_ORD_QTY.Text = PN.QteCommande
        TBX_DIS_QTY.Text = PN.QteNonConformite

        CHB_CALIBRATION.Checked = PN.Calibrage
        CHB_EXPIRY_TIME.Checked = PN.SuiviPeremption
        CHB_INGREDIENT.Checked = PN.Ingredient
        CHB_KIT.Checked = PN.Kit
        CHB_REPAIRABLE.Checked = PN.Reparable
        CHB_SERIALISED.Checked = PN.Serialise
        chb_rotable.Checked = PN.Rotable
        CHB_UNITCANBECOMBINED.Checked = PN.UnitCanBeCombined
        CHB_UNITCANBESPLIT.Checked = PN.UnitCanBeSplit
        CHB_SHELF_LIFE.Checked = PN.SuiviTempsStockage
        CHB_TOOL.Checked = PN.Outillage
        CHB_DANGER_GOODS.Checked = PN.Dangereux
        CHB_ETOPS.Checked = PN.ETOPS

        TBX_MILSPEC.Text = PN.MilSpec
        TBX_NATOSPEC.Text = PN.OTANSpec
        TBX_OTHERSPEC.Text = PN.AutreSpec

        TBX_CUSTOMTARIFFHEADING.Text = PN.TitreTarifDouane
        TBX_IMPORTLICENCE.Text = PN.LicenceImport

        TBX_DOCUMENTATION.Text = PN.Documentation
        TBX_DOCNUMBER.Text = PN.NumeroDocumentation

        TBX_ATA.Text = PN.ATA
        TBX_BASEUOM.Text = PN.UOMBase

        CHB_CIVILPART.Checked = PN.Civil
        CHB_MILITARYPART.Checked = PN.Militaire
        RTB_COMMENT.Text = PN.Commentaire
        ' Must run after RTB_COMMENT is filled, because the comment-tab icon is chosen from that
        ' text.
        MiseAJourInfosBulle()
        MiseAJourInfosBulleInterchange()

        ' 0, 1 and 2 select Go, No Go and Go If. Any other value checks none of the three radios
        ' here, so the previous choice stays visible.
        Select Case PN.GoNoGoGoIf
            Case 0
                RDB_GO.Checked = True
            Case 1
                RDB_NOGO.Checked = True
            Case 2
                RDB_GOIF.Checked = True
        End Select

        ' No lookup by value is used: each item is selected in turn until SelectedValue equals the
        ' family id. If no item matches, the last item stays selected. An id of 0 skips the search
        ' and leaves the current selection. Each step is a real selection, so selection-change
        ' handlers can fire for every item passed.
        If PN.IDFamille <> 0 Then
            For Each temp In CBX_FAMILY.Items
                CBX_FAMILY.SelectedItem = temp
                If CBX_FAMILY.SelectedValue = PN.IDFamille Then
                    Exit For
                End If
            Next
        End If


        'REMPLISSAGE DES LISTES

        'Effectivité:
        ReinitEtatAndDisplayEffectivite()


        'Alternates
        GetCatalogue(useRS)
        ' Runs with the same useRS flag as the catalogue. Both reset their state arrays, so any
        ' unsaved per-row change marks from before are dropped.
        GetInterchanges(useRS)
        UpdateRecentDocumentList()
    End Sub
    ''' <summary>
    ''' Records this part number in the shared recent-documents list kept by the
    ''' CLastDocumentsManager instance.
    ''' </summary>
    Public Sub UpdateRecentDocumentList()
        CLastDocumentsManager.getInstance().addDocuments(PN.PN, TypeDocument.PN)
    End Sub

    ''' <summary>
    ''' Sizes the state array and the grid from the effectivity upper bound; an upper bound of 2
    ''' gives 3 rows and 3 Inchange states. The index column stores each row's array position, which
    ''' links the row back to its element and its state entry. When Effectivite is Nothing, both the
    ''' grid and the states are left as they were.
    ''' </summary>
    Private Sub ReinitEtatAndDisplayEffectivite()
        If PN.Effectivite Is Nothing = False Then
            ReDim EtatsEffectivites(PN.Effectivite.GetUpperBound(0))
            FPS_EFFECTIVITY_Sheet1.RowCount = PN.Effectivite.GetUpperBound(0) + 1
            For i = 0 To PN.Effectivite.GetUpperBound(0)
                EtatsEffectivites(i) = Etat.Inchange
                FPS_EFFECTIVITY_Sheet1.Cells(i, FPS_COL_PN_EFFECTIVITY_INDEX).Value = i
                FPS_EFFECTIVITY_Sheet1.Cells(i, FPS_COL_PN_EFFECTIVITY_IDEFFECTIVITY).Value = PN.Effectivite(i).IDEffectivite
                FPS_EFFECTIVITY_Sheet1.Cells(i, FPS_COL_PN_EFFECTIVITY_LIBELLE).Value = PN.Effectivite(i).Effectivite
            Next
        End If
    End Sub
#Region "Alternates"

    ''' <summary>
    ''' Loads the full alternate list: no filter, and True in the position that
    ''' AfficheInfosInterchange fills from DisplayAll. m_IDRefFromIndex then holds each alternate's
    ''' IDRef at that alternate's position in PN.Interchanges.
    ''' </summary>
    Private Sub GetInterchanges(Optional ByVal useRS As Boolean = False)
        'Recupération de toutes les infos sur les interchanges
        'avant l'affichage pour ne pas avoir de saccade

        Try
            If useRS Then
                PN.Interchanges = rs_PN.getInfosInterchange(PN.IDRef, "PN_ALTERNATE", Nothing, User.IDUser, True)
            End If
        Catch except As Exception
            ' On failure, PN.Interchanges keeps its earlier content, and the loop below rebuilds
            ' the states from it.
            Dim frm_Error As New FRM_Erreur(ressource.GetString("Error_GettingAlternateList"), except.Message & vbCr & except.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
            frm_Error.ShowDialog()
            frm_Error.Dispose()
        End Try

        ' When the list is Nothing, m_IDRefFromIndex and EtatsInterchanges are not reset and keep
        ' whatever they held before.
        If PN.Interchanges Is Nothing = False Then
            ReDim EtatsInterchanges(PN.Interchanges.GetUpperBound(0))
            m_IDRefFromIndex = New ArrayList

            For i = 0 To PN.Interchanges.GetUpperBound(0)
                EtatsInterchanges(i) = Etat.Inchange
                m_IDRefFromIndex.Add(PN.Interchanges(i).IDRef)
            Next i

        End If

    End Sub

#End Region

#Region "Catalogue"
    ''' <summary>
    ''' Same scheme as GetInterchanges for the vendor catalogue. m_IDPrixCatFromIndex maps each
    ''' catalogue position to its IDPrixCat, and EtatsCatalogue starts with every entry marked
    ''' Inchange.
    ''' </summary>
    Private Sub GetCatalogue(Optional ByVal useRS As Boolean = False)
        'Recupération de toutes les infos sur le catalogue
        'avant l'affichage pour ne pas avoir de saccade
        Try
            If useRS Then
                PN.Catalogue = rs_PN.getCatalogue(PN.IDRef, "PN_VENDORS", Nothing, User.IDUser, True)
            End If
        Catch except As Exception
            Dim frm_Error As New FRM_Erreur(ressource.GetString("Error_GettingVendorsList"), except.Message & vbCr & except.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
            frm_Error.ShowDialog()
            frm_Error.Dispose()
        End Try

        ' A Nothing catalogue leaves the earlier index list and states in place.
        If PN.Catalogue Is Nothing = False Then
            ReDim EtatsCatalogue(PN.Catalogue.GetUpperBound(0))
            m_IDPrixCatFromIndex = New ArrayList
            For i = 0 To PN.Catalogue.GetUpperBound(0)

                EtatsCatalogue(i) = Etat.Inchange
                m_IDPrixCatFromIndex.Add(PN.Catalogue(i).IDPrixCat)
            Next i
        End If
    End Sub
#End Region

#Region "Potential"
    ''' <summary>
    ''' DebutAttente and FinAttente wrap the whole method, and both are reached on every path
    ''' because the dialogs do not rethrow.
    ''' </summary>
    Private Sub AfficheInfosPotential(Optional ByVal DisplayAll As Boolean = False)
        'Affichage des infos concernant les actions de maintenances
        DebutAttente()
        Try

        Catch except As Exception
            Dim frm_Error As New FRM_Erreur(ressource.GetString("Error_GettingPotentialsCount"), except.Message & vbCr & except.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
            frm_Error.ShowDialog()
            frm_Error.Dispose()
        End Try
        Try

            'remplissage onglet potential
        Catch except As Exception
            Dim frm_Error As New FRM_Erreur(ressource.GetString("Error_GettingPotentialsList"), except.Message & vbCr & except.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
            frm_Error.ShowDialog()
            frm_Error.Dispose()
        End Try
        If PN.Potentiels Is Nothing = False Then
            ReDim EtatsPotentiels(PN.Potentiels.GetUpperBound(0))
            For i = 0 To PN.Potentiels.GetUpperBound(0)
                EtatsPotentiels(i) = Etat.Inchange
                Select Case PN.Potentiels(i).Type
                    Case TypePotentiel.N
                        TBX_NEW.Text = PN.Potentiels(i).Valeur
                        ' Same walk-and-compare selection as the family combo; with no matching
                        ' maintenance action, the last item remains selected.
                        For Each temp In CBX_NEW.Items
                            CBX_NEW.SelectedItem = temp
                            If CBX_NEW.SelectedValue = PN.Potentiels(i).IDTypeActionMaintenance Then
                                Exit For
                            End If
                        Next
                    Case TypePotentiel.O
                        TBX_OVERHAULED.Text = PN.Potentiels(i).Valeur
                        For Each temp In CBX_OVERHAULED.Items
                            CBX_OVERHAULED.SelectedItem = temp
                            If CBX_OVERHAULED.SelectedValue = PN.Potentiels(i).IDTypeActionMaintenance Then
                                Exit For
                            End If
                        Next
                    Case TypePotentiel.I
                        TBX_INSPECTION.Text = PN.Potentiels(i).Valeur
                        For Each temp In CBX_INSPECTION.Items
                            CBX_INSPECTION.SelectedItem = temp
                            If CBX_INSPECTION.SelectedValue = PN.Potentiels(i).IDTypeActionMaintenance Then
                                Exit For
                            End If
                        Next
                    Case TypePotentiel.M
                        TBX_MAINTENANCE.Text = PN.Potentiels(i).Valeur
                        For Each temp In CBX_MAINTENANCE.Items
                            CBX_MAINTENANCE.SelectedItem = temp
                            If CBX_MAINTENANCE.SelectedValue = PN.Potentiels(i).IDTypeActionMaintenance Then
                                Exit For
                            End If
                        Next
                End Select
            Next
            ' The potentials comment is only refreshed when the record has potentials, so for a
            ' record without any, the previous comment text stays.
            RTB_POTENTIALS_COMMENT.Text = PN.CommentPotAuto
        End If
        FinAttente(False)
    End Sub
#End Region

#Region "Interchange"

    ''' <summary>
    ''' Affiche les infos d'un PN dans l'onglet Interchangeabiliy
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AfficheInfosInterchange(Optional ByVal DisplayAll As Boolean = False)
        'Affichage du nombre de PN alternatifs
        Dim Nb As Integer
        Dim TabInter() As CInterchange
        Dim numPos As Integer
        Dim numRow As Integer = 0
        Dim filter() As String

        ' The filter values are read from the filter sheet, and they narrow only the list fetch;
        ' the total count is requested without them.
        DebutAttente()
        filter = getTableauFiltre(Me.FPS_ALTERNATE_FILTRE_Sheet1, False)
        Try
            ' If the count call fails, Nb stays 0, and the header then shows a total of 0.
            Nb = webCounter.getTotalCounter(RSCounter.Spread.PN_ALTERNATE, New Integer() {PN.IDRef}, False, False)
        Catch except As Exception
            Dim frm_Error As New FRM_Erreur(ressource.GetString("Error_GettingAlternateCount"), except.Message & vbCr & except.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
            frm_Error.ShowDialog()
            frm_Error.Dispose()
        End Try
        Try
            ' If this call fails, TabInter stays Nothing, and the grid is emptied below.
            TabInter = rs_PN.getInfosInterchange(PN.IDRef, "PN_ALTERNATE", filter, User.IDUser, DisplayAll)
        Catch except As Exception
            Dim frm_Error As New FRM_Erreur(ressource.GetString("Error_GettingAlternateList"), except.Message & vbCr & except.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
            frm_Error.ShowDialog()
            frm_Error.Dispose()
        End Try

        'Affichage des PN alternatifs
        If TabInter Is Nothing = False Then
            chargementEnCours = True
            ' The row count starts at the number of returned entries and drops by one for each
            ' entry whose IDRef is not in m_IDRefFromIndex. numRow counts only the rows written,
            ' so the rows stay packed. Example: 3 entries with the second unknown gives 2 rows,
            ' filled from the first and third.
            Me.FPS_ALTERNATE_Sheet1.RowCount = TabInter.GetUpperBound(0) + 1

            For i = 0 To TabInter.GetUpperBound(0)
                ' The returned entry only decides which alternates appear and in what order. The
                ' cell values come from PN.Interchanges at the matched position, the same list
                ' that EtatsInterchanges tracks.
                numPos = Me.m_IDRefFromIndex.IndexOf(TabInter(i).IDRef)
                If numPos >= 0 Then
                    ' The index column keeps the position in PN.Interchanges, so edits made on
                    ' this row can be traced back to the right element and state.
                    FPS_ALTERNATE_Sheet1.Cells(numRow, FPS_COL_PN_ALTERNATE_INDEX).Value = numPos
                    FPS_ALTERNATE_Sheet1.Cells(numRow, FPS_COL_PN_ALTERNATE_IDREF).Value = Me.PN.Interchanges(numPos).IDRef
                    FPS_ALTERNATE_Sheet1.Cells(numRow, FPS_COL_PN_ALTERNATE_PN).Value = Me.PN.Interchanges(numPos).PN
                    FPS_ALTERNATE_Sheet1.Cells(numRow, FPS_COL_PN_ALTERNATE_COMMENT).Value = Me.PN.Interchanges(numPos).Commentaire
                    If PN.Interchanges(numPos).IDRelation <> 0 Then
                        FPS_ALTERNATE_Sheet1.Cells(numRow, FPS_COL_PN_ALTERNATE_RELATION).Value = Me.PN.Interchanges(numPos).IDRelation
                    Else
                        ' A relation id of 0 is written as -1, so the relation cell holds -1
                        ' instead of 0.
                        FPS_ALTERNATE_Sheet1.Cells(numRow, FPS_COL_PN_ALTERNATE_RELATION).Value = -1
                    End If
                    numRow += 1
                Else
                    FPS_ALTERNATE_Sheet1.RowCount -= 1
                End If
            Next

            chargementEnCours = False
        Else
            ' With no data, the grid is cleared. The filter header set next shows the rows on this
            ' page in place of %1 and the total Nb in place of %2.
            FPS_ALTERNATE_Sheet1.RowCount = 0
        End If

        'REM mis a jour de l'entete du filtre: ajout du compteur de magasin trouve sur la page courante
        Me.FPS_ALTERNATE_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", FPS_ALTERNATE_Sheet1.RowCount).Replace("%2", Nb)

        FinAttente(False)
    End Sub

#End Region

#Region "Kit"
    ''' <summary>
    ''' Affiche les infos d'un PN dans l'onglet Kits
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AfficheInfosKit(Optional ByVal DisplayAll As Boolean = False)
        'Affichage du nombre de PN composants le kit
        Dim Nb As Integer
        Dim filter() As String
        ' Only a part flagged as a kit loads components; otherwise the tab is disabled and the
        ' header counter reads 0 of 0. The wait cursor is started and ended only inside the kit
        ' branch.
        If PN.Kit Then
            DebutAttente()
            filter = getTableauFiltre(Me.FPS_KIT_FILTRE_Sheet1, False)
            Try
                ' If the count call fails, Nb remains 0 for the header text.
                Nb = webCounter.getTotalCounter(RSCounter.Spread.PN_KIT, New Integer() {PN.IDRef}, False, False)
            Catch except As Exception
                Dim frm_Error As New FRM_Erreur(ressource.GetString("Error_GettingComponentCount"), except.Message & vbCr & except.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
                frm_Error.ShowDialog()
                frm_Error.Dispose()
            End Try
            Try
                'Récupération des infos à afficher
                PN.ComponentsKit = rs_PN.getInfosKit(PN.IDRef, "PN_KIT", filter, User.IDUser, DisplayAll)
            Catch except As Exception
                Dim frm_Error As New FRM_Erreur(ressource.GetString("Error_GettingComponentsList"), except.Message & vbCr & except.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
                frm_Error.ShowDialog()
                frm_Error.Dispose()
            End Try
            ' The tab is enabled for any kit part, even when the component fetch above failed.
            TAB_KIT.Enabled = True
            If PN.ComponentsKit Is Nothing = False Then
                chargementEnCours = True
                ' Unlike the alternates grid, rows map one to one onto PN.ComponentsKit, so row i
                ' is component i and the index column simply repeats i.
                FPS_KIT_Sheet1.RowCount = PN.ComponentsKit.GetUpperBound(0) + 1
                'Redimensionnenement du tableau d'état pour affichage à jour
                ReDim EtatsComponentsKit(PN.ComponentsKit.GetUpperBound(0))
                Dim j, l, k As Integer
                Dim LocalUOM() As ComboItem

                Dim ComboUOM As CSpreadCombo
                For i = 0 To PN.ComponentsKit.GetUpperBound(0)
                    ' Called for each row before any of that row's cells are filled.
                    AjouteColonnesCaracteristiques(i)
                    EtatsComponentsKit(i) = Etat.Inchange
                    FPS_KIT_Sheet1.Cells(i, SAVE_FPS_COL_PN_KIT_INDEX).Value = i
                    FPS_KIT_Sheet1.Cells(i, SAVE_FPS_COL_PN_KIT_IDREF).Value = PN.ComponentsKit(i).IDRef
                    FPS_KIT_Sheet1.Cells(i, SAVE_FPS_COL_PN_KIT_PN).Value = PN.ComponentsKit(i).PN
                    FPS_KIT_Sheet1.Cells(i, SAVE_FPS_COL_PN_KIT_QTY).Value = PN.ComponentsKit(i).Qte
                    FPS_KIT_Sheet1.Cells(i, SAVE_FPS_COL_PN_KIT_RANG).Value = PN.ComponentsKit(i).RANG
                    If PN.ComponentsKit(i).UOM Is Nothing = False Then
                        ' Each row's unit combo is built only from that component's own units, so
                        ' each row offers its own set of choices.
                        ReDim LocalUOM(PN.ComponentsKit(i).UOM.GetUpperBound(0))

                        For j = 0 To PN.ComponentsKit(i).UOM.GetUpperBound(0)
                            LocalUOM(j).m_ID = PN.ComponentsKit(i).UOM(j).IDUOM
                            LocalUOM(j).m_Libelle = PN.ComponentsKit(i).UOM(j).UOM
                        Next
                        ComboUOM = New CSpreadCombo(LocalUOM, -1L)
                        FPS_KIT_Sheet1.Cells(i, SAVE_FPS_COL_PN_KIT_UOM).CellType = ComboUOM
                    End If
                    ' IDUOM is used as a condition, so a value of 0 leaves the unit cell without a
                    ' value.
                    If PN.ComponentsKit(i).IDUOM Then
                        FPS_KIT_Sheet1.Cells(i, SAVE_FPS_COL_PN_KIT_UOM).Value = PN.ComponentsKit(i).IDUOM
                    End If

                    If PN.ComponentsKit(i).Caracteristiques Is Nothing = False Then

                        ' For each characteristic of the component, TabCaracteristiques is scanned
                        ' for the same id, and l ends at the last matching position. The target
                        ' column is SAVE_FPS_COL_PN_KIT_CHARACTERISTIC + l; for example, a base of
                        ' 6 and a match at 2 gives column 8. Characteristics with no match are
                        ' skipped.
                        For k = 0 To PN.ComponentsKit(i).Caracteristiques.GetUpperBound(0)
                            l = -1
                            For j = 0 To TabCaracteristiques.Count - 1
                                If CType(TabCaracteristiques(j), CCharacteristic).IDCaracteristique = PN.ComponentsKit(i).Caracteristiques(k).Caracteristique.IDCaracteristique Then
                                    l = j
                                End If
                            Next
                            If l <> -1 Then
                                ' In VB, comparing a String with Nothing also treats an empty
                                ' string as Nothing, so empty values are not written, but the cell
                                ' is still unlocked.
                                If PN.ComponentsKit(i).Caracteristiques(k).Valeur <> Nothing Then
                                    FPS_KIT_Sheet1.Cells(i, SAVE_FPS_COL_PN_KIT_CHARACTERISTIC + l).Text = PN.ComponentsKit(i).Caracteristiques(k).Valeur
                                End If
                                ' Only the characteristic cells that this component actually has
                                ' are made editable; the other characteristic cells on the row
                                ' keep their lock state.
                                FPS_KIT_Sheet1.Cells(i, SAVE_FPS_COL_PN_KIT_CHARACTERISTIC + l).Locked = False
                            End If
                        Next

                    End If
                Next
                chargementEnCours = False
            Else
                FPS_KIT_Sheet1.RowCount = 0
            End If
            REM mis a jour de l'entete du filtre: ajout du compteur de magasin trouve sur la page courante
            FPS_KIT_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", FPS_KIT_Sheet1.RowCount).Replace("%2", Nb)

            FinAttente(False)
        Else
            ' For a part that is not a kit, the grid is emptied. PN.ComponentsKit and
            ' EtatsComponentsKit are not touched.
            TAB_KIT.Enabled = False
            FPS_KIT_Sheet1.RowCount = 0
            'REM mis a jour de l'entete du filtre: ajout du compteur de magasin trouve sur la page courante
            FPS_KIT_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", 0).Replace("%2", 0)
        End If
    End Sub
#End Region
#Region "Faits techniques"

    ''' <summary>
    ''' Image index 1 marks the alternates tab when ALTexist is set, and -1 removes the image.
    ''' </summary>
    Private Sub MiseAJourInfosBulleInterchange()
        If Me.PN.ALTexist Then
            TAB_ALTERNATE.ImageIndex = 1
        Else
            TAB_ALTERNATE.ImageIndex = -1
        End If
    End Sub
    ''' <summary>
    ''' The comment tab gets image 0 whenever the comment box holds any text; an empty box removes
    ''' the image.
    ''' </summary>
    Private Sub MiseAJourInfosBulle()
        If RTB_COMMENT.Text <> System.String.Empty Then
            TAB_COMMENT.ImageIndex = 0
        Else
            TAB_COMMENT.ImageIndex = -1
        End If
    End Sub

#End Region
#End Region
End Class
