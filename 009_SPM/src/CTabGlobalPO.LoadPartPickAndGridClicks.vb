' Loads the global purchase-order control and handles its interactive events. On load it derives
' the opening mode from the user's rights and sets up the style, combos, spread grid, menus and
' write access. ChargementEnCours stays set during that setup so change handlers stay quiet. Parts
' picked in a list window are checked against the lines already in GeneralPO.Lignes, fetched from
' webPO with their child lines, numbered, appended and shown. Changing the site pushes the new
' site and default addresses into every PO of the PO array and clears the reception depots. Grid
' clicks expand or collapse groups of columns and child rows, and selection changes switch the
' context-menu items on or off.
Imports SPM_Core.Module1
Imports FarPoint.Win.Spread
Imports SPM.Frame
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports TalvoVia.CLignePO
Imports TalvoVia.CDemande
Imports TalvoVia.CPO
Imports TalvoVia.CPN
Imports TalvoVia.Third
Imports TalvoVia

Partial Public Class CTabGlobalPO
    Inherits System.Windows.Forms.UserControl

    'Save la position des colonnes du spread

    Private Sub CTabPO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' DebutAttente opens a wait state that FinAttente(False) closes at the end.
        ' ChargementEnCours stays True for the whole setup, so handlers such as
        ' CBX_SITE_SelectedIndexChanged ignore the changes made while the combos are filled.
        DebutAttente()
        ChargementEnCours = True
        Dim i As Integer

        'MAJ du look
        InitStyle(Me)

        ' The rights scan runs only when a mode is already set. A CATEGORIES row labelled
        ' Category_PO gives Modification if its MODIFIER flag is true and Consultation otherwise.
        ' With no such row, the mode passed in is kept.
        If ModeOuverture <> ModeOuverture.Aucun Then
            For i = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                Select Case DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE")
                    Case "Category_PO"
                        If DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("MODIFIER") Then
                            ModeOuverture = ModeOuverture.Modification
                        Else
                            ModeOuverture = ModeOuverture.Consultation
                        End If
                End Select
            Next
        End If

        'MAJ des champs obligatoires
        InitChampsObligatoires()

        'MAJ du menuextender
        InitMenuExtender(MenuExtender1)
        'MAJ des icones 
        AfficheIcones()

        'MAJ des combos
        InitCombos()

        'Mise en forme du spread
        MiseEnFormeSpread(FPS_PO_Sheet1)

        'MAJ du combo de la colonne site (du spread)
        InitComboSpread(FPS_PO_Sheet1)

        'MAJ des menus contextuels
        InitMenus()

        'MAJ de l'acces en ecriture
        InitModeOuverture()

        ' Cleared only after InitModeOuverture, so every combo or grid event raised during setup
        ' is ignored.
        ChargementEnCours = False

        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Callback for the part list window: sender must be an FRM_Liste, and element (0) of each item
    ''' from GetSelectedID is a part ID. Nothing happens when the selection is Nothing.
    ''' </summary>
    Private Sub FRM_LISTE_PN_Select(ByVal sender As Object)

        Dim i As Integer
        Dim j As Integer
        Dim IDNewPN() As Integer
        Dim NewLignes() As CLignePO
        Dim PositionDerniereLigneParent As Integer
        Dim PNDejaPresent As Boolean
        Dim NewListePn As ArrayList

        NewListePn = CType(sender, FRM_Liste).GetSelectedID

        If Not NewListePn Is Nothing Then

            DebutAttente()

            ' Builds IDNewPN from the selected IDs that are not already top-level lines
            ' (RangParent = 0) of GeneralPO.Lignes, growing the array one slot at a time. A part
            ' present only as a child line is still added. Example: selection 5 and 8 with an
            ' existing top-level line for 5 gives IDNewPN = {8}.
            For i = 0 To NewListePn.Count - 1
                PNDejaPresent = False

                If Not GeneralPO.Lignes Is Nothing Then
                    For j = 0 To GeneralPO.Lignes.GetUpperBound(0)
                        If GeneralPO.Lignes(j).IDPN = NewListePn(i)(0) AndAlso GeneralPO.Lignes(j).RangParent = 0 Then
                            PNDejaPresent = True
                            Exit For
                        End If
                    Next
                End If

                If Not PNDejaPresent Then
                    If IDNewPN Is Nothing Then
                        ReDim IDNewPN(0)
                    Else
                        ReDim Preserve IDNewPN(IDNewPN.GetUpperBound(0) + 1)
                    End If
                    IDNewPN(IDNewPN.GetUpperBound(0)) = NewListePn(i)(0)
                End If
            Next

            ' If every selected part is already present, IDNewPN stays Nothing and nothing is
            ' fetched or displayed, but the wait state is still closed.
            If Not IDNewPN Is Nothing Then

                ' The web call is given the site currently chosen in CBX_SITE. On failure the
                ' error dialog shows the message and stack trace, the wait state is closed and the
                ' method returns without touching GeneralPO.
                Try
                    'Récupération des PN à ajouter
                    NewLignes = webPO.getInterchangePN(IDNewPN, CBX_SITE.SelectedValue)
                Catch ex As Exception
                    Dim Err As New FRM_Erreur(ressource.GetString("Error_GettingPNInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
                    Err.ShowDialog()
                    Err.Dispose()
                    FinAttente(False)
                    Exit Sub
                End Try

                ' Numbers the returned lines from RangNouvelleLigne onwards. Each top-level line
                ' becomes the latest parent, and each child (RangParent non-zero) gets that
                ' parent's rank. Example: RangNouvelleLigne = 10 and lines parent, child, child,
                ' parent give ranks 10 to 13, with both children pointing to 10. A child returned
                ' before any parent gets RangParent 0.
                For i = 0 To NewLignes.GetUpperBound(0)
                    NewLignes(i).Rang = RangNouvelleLigne
                    If NewLignes(i).RangParent <> 0 Then
                        NewLignes(i).RangParent = PositionDerniereLigneParent
                    Else
                        PositionDerniereLigneParent = RangNouvelleLigne
                    End If
                    RangNouvelleLigne += 1
                Next

                'Affectation d'informations par défaut
                InitDefautLignePO(NewLignes)

                'Redimentionnement tableau de lignes
                If GeneralPO.Lignes Is Nothing Then
                    ' j is the first free index of GeneralPO.Lignes, where the new lines will be
                    ' copied.
                    j = 0
                Else
                    j = GeneralPO.Lignes.GetUpperBound(0) + 1
                End If
                ' Example: 4 existing lines (upper bound 3) and 3 new ones give j = 4 and a new
                ' upper bound of 4 + 2 = 6, so CopyTo fills indexes 4 to 6.
                ReDim Preserve GeneralPO.Lignes(j + NewLignes.GetUpperBound(0))

                'Rajout des nouvelles lignes
                NewLignes.CopyTo(GeneralPO.Lignes, j)
                NewLignes = Nothing

                'Affichage des nouvelles lignes
                ChargementEnCours = True
                ' AfficheLignes is passed j, the index of the first appended line.
                ' ChargementEnCours around the call keeps grid change handlers from treating the
                ' display as user edits.
                AfficheLignes(True, j, Nothing)
                ChargementEnCours = False

            End If

            FinAttente(False)
        End If


    End Sub
    ''' <summary>
    ''' Does nothing while ModificationEnCours is set. A supplier tab (any index but 0) whose CTabPO
    ''' reports a pending refresh first gets the Lignes of the PO whose IDFournisseur matches the
    ''' tab's Tag. It then redraws its general information.
    ''' </summary>
    Private Sub TAB_PO_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TAB_PO.SelectedIndexChanged

        Dim i As Integer

        If Not ModificationEnCours Then

            'Vérif si refresh nécessaire
            If TAB_PO.SelectedIndex <> 0 Then
                If CType(TAB_PO.SelectedTab.Controls(0), CTabPO).GetSetRefreshNeeded Then

                    For i = 0 To PO.GetUpperBound(0)

                        If PO(i).IDFournisseur = CInt(TAB_PO.SelectedTab.Tag) Then
                            CType(TAB_PO.SelectedTab.Controls(0), CTabPO).GetSetPO.Lignes = PO(i).Lignes
                            Exit For
                        End If
                    Next

                    CType(TAB_PO.SelectedTab.Controls(0), CTabPO).AfficheGeneralInfos(False)

                End If

            End If

            ' Marks this tab as already shown, then notifies listeners through
            ' SelectedIndexPOChanged.
            TABPODejaActive(TAB_PO.SelectedIndex) = True

            RaiseEvent SelectedIndexPOChanged()

        End If

    End Sub

    ''' <summary>
    ''' Only DialogResult.Yes changes anything. The dialog's sheet and row indexes locate the grid
    ''' row, whose PN_INDEX cell gives the position in GeneralPO.Lignes. That line gets the dialog's
    ''' Frais, and the row's COSTS cell shows the dialog's total.
    ''' </summary>
    Private Sub FRM_Cost_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)


        If CType(sender, FRM_Cost).DialogResult = Windows.Forms.DialogResult.Yes Then
            GeneralPO.Lignes(FPS_PO.Sheets(CType(sender, FRM_Cost).GetSetIndexSheetView).Cells(CType(sender, FRM_Cost).GetSetIndexLigne, SAVE_FPS_COL_PO_PN_INDEX).Value).Frais = CType(sender, FRM_Cost).GetSetFrais
            FPS_PO.Sheets(CType(sender, FRM_Cost).GetSetIndexSheetView).Cells(CType(sender, FRM_Cost).GetSetIndexLigne, SAVE_FPS_COL_PO_PN_COSTS).Value = CType(sender, FRM_Cost).GetTotalFrais
        End If

    End Sub
    ''' <summary>
    ''' Takes no action when the dialog closes.
    ''' </summary>
    Private Sub FRM_Certif_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)


    End Sub

    ''' <summary>
    ''' Ignored while loading. Otherwise each PO gets the new site and the default delivery ("L")
    ''' and billing ("F") addresses of that site from webCoord, copied field by field into a new
    ''' CCoordonnees. An address with an empty site name is labelled with the Various_MainSite
    ''' resource.
    ''' </summary>
    Private Sub CBX_SITE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_SITE.SelectedIndexChanged

        Dim i As Integer
        Dim ci As CCoordonnees
        Dim j As Integer

        If Not ChargementEnCours Then

            'Modification du site a la ligne
            If Not PO Is Nothing Then
                For i = 0 To PO.GetUpperBound(0)
                    PO(i).IDSite = CBX_SITE.SelectedValue

                    'Changement des coordonnees address de livraison et de facturation par default 
                    Try
                        ' Each lookup has its own Try, so a failed delivery lookup still lets the
                        ' billing lookup and the rest of the loop run after the error dialog. If
                        ' Nothing comes back, the previous CoordLiv is kept.
                        ci = webCoord.getDefautInfos(PO(i).IDSite, "L"c)

                        If Not ci Is Nothing AndAlso ci.NomSite = "" Then ci.NomSite = ressource.GetString("Various_MainSite")
                        If Not ci Is Nothing Then
                            PO(i).CoordLiv = New CCoordonnees
                            PO(i).CoordLiv.Adresse1 = ci.Adresse1
                            PO(i).CoordLiv.Adresse2 = ci.Adresse2
                            PO(i).CoordLiv.Adresse3 = ci.Adresse3
                            PO(i).CoordLiv.Defaut = ci.Defaut
                            PO(i).CoordLiv.Fax = ci.Fax
                            PO(i).CoordLiv.IDCoord = ci.IDCoord
                            PO(i).CoordLiv.IDDevise = ci.IDDevise
                            PO(i).CoordLiv.IDPays = ci.IDPays
                            PO(i).CoordLiv.IDTiers = ci.IDTiers
                            PO(i).CoordLiv.IDTVA = ci.IDTVA
                            PO(i).CoordLiv.Mail = ci.Mail
                            PO(i).CoordLiv.NomSite = ci.NomSite
                            PO(i).CoordLiv.Tel = ci.Tel
                            PO(i).CoordLiv.Type = ci.Type
                            PO(i).CoordLiv.Ville = ci.Ville
                            PO(i).CoordLiv.ZC = ci.ZC
                            ci = Nothing
                        End If

                    Catch exp As Exception
                        Dim Err As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), exp.Message & ControlChars.Cr & exp.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
                        Err.ShowDialog()
                        Err.Dispose()
                    End Try

                    Try
                        ' Same handling as the delivery address; a Nothing result leaves CoordFact
                        ' unchanged.
                        ci = webCoord.getDefautInfos(PO(i).IDSite, "F"c)
                        If Not ci Is Nothing AndAlso ci.NomSite = "" Then ci.NomSite = ressource.GetString("Various_MainSite")
                        If Not ci Is Nothing Then
                            PO(i).CoordFact = New CCoordonnees
                            PO(i).CoordFact.Adresse1 = ci.Adresse1
                            PO(i).CoordFact.Adresse2 = ci.Adresse2
                            PO(i).CoordFact.Adresse3 = ci.Adresse3
                            PO(i).CoordFact.Defaut = ci.Defaut
                            PO(i).CoordFact.Fax = ci.Fax
                            PO(i).CoordFact.IDCoord = ci.IDCoord
                            PO(i).CoordFact.IDDevise = ci.IDDevise
                            PO(i).CoordFact.IDPays = ci.IDPays
                            PO(i).CoordFact.IDTiers = ci.IDTiers
                            PO(i).CoordFact.IDTVA = ci.IDTVA
                            PO(i).CoordFact.Mail = ci.Mail
                            PO(i).CoordFact.NomSite = ci.NomSite
                            PO(i).CoordFact.Tel = ci.Tel
                            PO(i).CoordFact.Type = ci.Type
                            PO(i).CoordFact.Ville = ci.Ville
                            PO(i).CoordFact.ZC = ci.ZC
                            ci = Nothing
                        End If

                    Catch exp As Exception
                        Dim Err As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), exp.Message & ControlChars.Cr & exp.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
                        Err.ShowDialog()
                        Err.Dispose()
                    End Try

                    ' Clears the reception depot of every line of this PO. The grid's STORERECE
                    ' column is emptied below to match.
                    If Not PO(i).Lignes Is Nothing Then
                        For j = 0 To PO(i).Lignes.GetUpperBound(0)
                            PO(i).Lignes(j).IDDepotReception = Nothing
                        Next
                    End If

                    ' SetRefreshNeeded is given the supplier ID only when ChgtDeCTabPO is False.
                    ' TAB_PO_SelectedIndexChanged checks GetSetRefreshNeeded on a supplier tab
                    ' before reloading its lines.
                    If Not ChgtDeCTabPO Then
                        SetRefreshNeeded(PO(i).IDFournisseur)
                    End If
                Next

                'Changement de l'affichage du Store/Reception
                For j = 0 To FPS_PO_Sheet1.RowCount - 1
                    ' Blanks the Store/Reception cell of every row of FPS_PO_Sheet1, including
                    ' child rows.
                    FPS_PO_Sheet1.Cells(j, SAVE_FPS_COL_PO_PN_STORERECE).Value = ""
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Every automatic column sort is cancelled, so rows keep their loaded order. The row-header
    ''' collapse relies on child rows, with an empty PN cell, following their parent.
    ''' </summary>
    Private Sub FPS_PO_AutoSortingColumn(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AutoSortingColumnEventArgs) Handles FPS_PO.AutoSortingColumn

        e.Cancel = True

    End Sub
    ''' <summary>
    ''' For an ordinary cell, only the right button matters. If the clicked row is not already
    ''' selected, the selection is replaced by that whole row and FPS_PO_SelectionChanged is called
    ''' directly so the context menu matches. Any other ordinary click just exits.
    ''' </summary>
    Private Sub FPS_PO_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PO.CellClick

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        If Not e.RowHeader And Not e.ColumnHeader Then

            If e.Button = Windows.Forms.MouseButtons.Right Then

                If Not FPS_PO.ActiveSheet.IsSelected(e.Row, -1) Then

                    FPS_PO.ActiveSheet.ClearSelection()
                    FPS_PO.ActiveSheet.ActiveRowIndex = e.Row
                    FPS_PO.ActiveSheet.AddSelection(e.Row, -1, 1, -1)
                    FPS_PO_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_PO.ActiveSheet.GetSelection(0)))
                End If

            End If


            Exit Sub
        End If


        ' A column header whose Tag is set toggles between EtatColonne.Ferme and Ouvert and swaps
        ' its Expand/Collapse picture. Opening restores each dependent column to its configured
        ' _VISIBLE flag; closing hides them.
        If e.ColumnHeader And FPS_PO.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag <> Nothing Then
            If FPS_PO.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ferme Then
                FPS_PO.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert
                CType(FPS_PO.ActiveSheet.ColumnHeader.Cells(0, e.Column).CellType, ButtonCellType).Picture = CType(images.GetObject("Expand"), System.Drawing.Image)
            Else
                FPS_PO.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ferme
                CType(FPS_PO.ActiveSheet.ColumnHeader.Cells(0, e.Column).CellType, ButtonCellType).Picture = CType(images.GetObject("Collapse"), System.Drawing.Image)
            End If

            ' The PN header controls the description, alternate-type and characteristic columns.
            ' The characteristic columns are a run of FPS_COL_PO_PN_NBCHARACTERISTIC columns
            ' starting at SAVE_FPS_COL_PO_PN_CHARACTERISTIC, for example indexes 20 to 22 for 3
            ' columns at 20. That run is skipped when the count is 0 or the characteristics are
            ' configured hidden.
            Select Case e.Column
                Case Is = SAVE_FPS_COL_PO_PN_PN

                    If FPS_PO.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert Then
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_DESCRIPTION).Visible = FPS_COL_PO_PN_DESCRIPTION_VISIBLE
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_TYPEALTERNATE).Visible = FPS_COL_PO_PN_TYPEALTERNATE_VISIBLE
                        If FPS_COL_PO_PN_NBCHARACTERISTIC <> 0 AndAlso FPS_COL_PO_PN_CHARACTERISTIC_VISIBLE Then
                            For i = SAVE_FPS_COL_PO_PN_CHARACTERISTIC To SAVE_FPS_COL_PO_PN_CHARACTERISTIC + FPS_COL_PO_PN_NBCHARACTERISTIC - 1
                                FPS_PO.ActiveSheet.Columns.Item(i).Visible = FPS_COL_PO_PN_CHARACTERISTIC_VISIBLE
                            Next
                        End If
                    Else
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_DESCRIPTION).Visible = False
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_TYPEALTERNATE).Visible = False
                        If FPS_COL_PO_PN_NBCHARACTERISTIC <> 0 AndAlso FPS_COL_PO_PN_CHARACTERISTIC_VISIBLE Then
                            For j = SAVE_FPS_COL_PO_PN_CHARACTERISTIC To SAVE_FPS_COL_PO_PN_CHARACTERISTIC + FPS_COL_PO_PN_NBCHARACTERISTIC - 1
                                FPS_PO.ActiveSheet.Columns.Item(j).Visible = False
                            Next
                        End If
                    End If

                ' The vendor header controls the supply-term columns. Lead-time unit and date
                ' follow the LEADTIME flag, cost currency and button follow COSTS, and the
                ' certification button follows CERTIFICATION.
                Case Is = SAVE_FPS_COL_PO_PN_VENDOR

                    If FPS_PO.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert Then
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_MOQ).Visible = FPS_COL_PO_PN_MOQ_VISIBLE
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_MOV).Visible = FPS_COL_PO_PN_MOV_VISIBLE
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_MLV).Visible = FPS_COL_PO_PN_MLV_VISIBLE
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_MIN).Visible = FPS_COL_PO_PN_MIN_VISIBLE
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_MAX).Visible = FPS_COL_PO_PN_MAX_VISIBLE
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_LEADTIME).Visible = FPS_COL_PO_PN_LEADTIME_VISIBLE
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Visible = FPS_COL_PO_PN_LEADTIME_VISIBLE
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Visible = FPS_COL_PO_PN_LEADTIME_VISIBLE
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_COSTS).Visible = FPS_COL_PO_PN_COSTS_VISIBLE
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).Visible = FPS_COL_PO_PN_COSTS_VISIBLE
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_COSTS_BUTTON).Visible = FPS_COL_PO_PN_COSTS_VISIBLE
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_CERTIFICATION).Visible = FPS_COL_PO_PN_CERTIFICATION_VISIBLE
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON).Visible = FPS_COL_PO_PN_CERTIFICATION_VISIBLE
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_INCOTERM).Visible = FPS_COL_PO_PN_INCOTERM_VISIBLE
                    Else
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_MOQ).Visible = False
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_MOV).Visible = False
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_MLV).Visible = False
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_MIN).Visible = False
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_MAX).Visible = False
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_LEADTIME).Visible = False
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Visible = False
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Visible = False
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_COSTS).Visible = False
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).Visible = False
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_COSTS_BUTTON).Visible = False
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_CERTIFICATION).Visible = False
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON).Visible = False
                        FPS_PO.ActiveSheet.Columns.Item(SAVE_FPS_COL_PO_PN_INCOTERM).Visible = False
                    End If
            End Select

            Exit Sub

        End If

        ' A row header with a button picture marks a parent row, and the rows below it with an
        ' empty PN cell are its children. If the next row is visible, consecutive rows with an
        ' empty PN are hidden up to the next filled PN or the last row. Example: parent 4,
        ' children 5 and 6, next parent 7 hides rows 5 and 6.
        If e.RowHeader AndAlso FPS_PO.ActiveSheet.RowCount <> 0 Then
            If TypeOf (FPS_PO.ActiveSheet.RowHeader.Cells(e.Row, 0).CellType) Is ButtonCellType AndAlso Not CType(FPS_PO.ActiveSheet.RowHeader.Cells(e.Row, 0).CellType, ButtonCellType).Picture Is Nothing Then
                k = e.Row + 1
                If FPS_PO.ActiveSheet.Rows(k).Visible Then
                    Do While FPS_PO.ActiveSheet.Cells(k, SAVE_FPS_COL_PO_PN_PN).Value = Nothing
                        FPS_PO.ActiveSheet.Rows(k).Visible = False
                        If k <> FPS_PO.ActiveSheet.RowCount - 1 Then
                            k += 1
                        Else
                            Exit Do
                        End If
                    Loop
                    CType(FPS_PO.ActiveSheet.RowHeader.Cells(e.Row, 0).CellType, ButtonCellType).Picture = CType(images.GetObject("Collapse"), System.Drawing.Image)
                Else
                    ' Showing makes visible every consecutive hidden row after the parent,
                    ' stopping at the first visible row or the last row.
                    Do While Not FPS_PO.ActiveSheet.Rows(k).Visible
                        FPS_PO.ActiveSheet.Rows(k).Visible = True
                        If k <> FPS_PO.ActiveSheet.RowCount - 1 Then
                            k += 1
                        Else
                            Exit Do
                        End If
                    Loop
                    CType(FPS_PO.ActiveSheet.RowHeader.Cells(e.Row, 0).CellType, ButtonCellType).Picture = CType(images.GetObject("Expand"), System.Drawing.Image)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Counts the selected rows over all selection ranges. Exactly one row enables the view items;
    ''' zero or several rows disable them. Hidden items are left unchanged.
    ''' </summary>
    Private Sub FPS_PO_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_PO.SelectionChanged

        Dim i As Integer
        Dim j As Integer

        For j = 0 To FPS_PO.ActiveSheet.GetSelections.GetUpperBound(0)
            i += FPS_PO.ActiveSheet.GetSelections(j).RowCount
        Next j

        If i = 1 Then
            'Mise a jour du droit de Visualisation de Info
            If CTXMNU_PO_VIEW.Visible Then CTXMNU_PO_VIEW.Enabled = True
            If CTXMNU_PO_VIEW_INFOS.Visible Then CTXMNU_PO_VIEW_INFOS.Enabled = True
            If CTXMNU_PO_VIEW_PN.Visible Then CTXMNU_PO_VIEW_PN.Enabled = True
        Else
            'Mise a jour du droit de Visualisation de Info
            If CTXMNU_PO_VIEW.Visible Then CTXMNU_PO_VIEW.Enabled = False
            If CTXMNU_PO_VIEW_INFOS.Visible Then CTXMNU_PO_VIEW_INFOS.Enabled = False
            If CTXMNU_PO_VIEW_PN.Visible Then CTXMNU_PO_VIEW_PN.Enabled = False
        End If

        ' Remove is enabled whenever it is visible, whatever the number of selected rows.
        If CTXMNU_PO_REMOVE.Visible Then CTXMNU_PO_REMOVE.Enabled = True

    End Sub

#Region " Code généré par le Concepteur Windows Form "
#End Region


End Class
