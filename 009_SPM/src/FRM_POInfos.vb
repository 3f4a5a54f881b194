' Shows three grids in a tabbed MDI child for one part number: catalogue prices from one vendor or
' from all vendors, quote lines, and purchase order lines, and loads each grid the first time its
' tab is selected. A caller sets the identifiers, labels, mode and parent order window through the
' properties, then calls open, which reuses a window already open for the same part instead of
' showing a second one. Picking a price row copies its vendor, condition, unit, price, currency,
' lead time, quantity limits and certification into InfosPN, then passes the window to the parent
' FRM_PO through AjouteInfosPN. User rights decide which context menu items are shown, and the
' opening mode and current selection decide which are enabled. Events from the parent window and
' from the order tab control either shift the stored grid row or close this window.
Imports FarPoint.Win.Spread.CellType
Imports System.ComponentModel
Imports FarPoint.Win.Spread
Imports SPM.Constantes
Imports SPM.Module1

''' <summary>
''' Before open is called, MdiParent, SetIDPN and Mode must be set, because open scans
''' MdiParent.MdiChildren and matches on IDPN and ModeOuverture. Load then uses the vendor, PO
''' number and label setters for the caption and IDFournisseur for the single-vendor price query.
''' </summary>
Public Class FRM_POInfos
#Region "Declarations"

#Region "Attributes"
    ''' <summary>
    ''' Liste des certifications de PriceCat demandées
    ''' </summary>
    ''' <remarks></remarks>
    Private m_dicPurchaseCertif As New Dictionary(Of Integer, TalvoVia.CCert)
    ''' <summary>
    ''' Indexes avec lesquels serait retrouvé le PN dans la grille d'origine
    ''' </summary>
    ''' <remarks></remarks>
    Private IndexPN, IndexSV As Integer
    ''' <summary>
    ''' Identifiant du PN
    ''' </summary>
    ''' <remarks></remarks>
    Private IDPN As Integer
    ''' <summary>
    ''' Identifiant du fournisseur parent auquel les infos PN sont rattachés
    ''' </summary>
    ''' <remarks></remarks>
    Private IDFournisseur As Integer
    ''' <summary>
    ''' Libellé du PN
    ''' </summary>
    ''' <remarks></remarks>
    Private LibellePN As String
    ''' <summary>
    ''' Libellé du numéro de PO
    ''' </summary>
    ''' <remarks></remarks>
    Private NumeroPO As String
    ''' <summary>
    ''' Nom du fournisseur dont on affichera le PN et avec lequel on créera le Purchase Order
    ''' </summary>
    ''' <remarks></remarks>
    Private Fournisseur As String
    ''' <summary>
    ''' Flag si l'affichage s'effectue sur tous les fournisseurs 
    ''' </summary>
    ''' <remarks></remarks>
    Private CatalogueTousFournisseurs As Boolean
    ''' <summary>
    ''' Onglet qui est activé ou non
    ''' </summary>
    ''' <remarks></remarks>
    Private TABPRICELISTDejaActive, TABRFQDejaActive, TABPODejaActive As Boolean
    ''' <summary>
    ''' Mode d'ouverture de la fenêtre
    ''' </summary>
    ''' <remarks></remarks>
    Private ModeOuverture As SPM_Core.Module1.ModeOuverture
    ''' <summary>
    ''' True while FRM_POInfos_Load runs, from before the grids are formatted until just after the
    ''' first price list load, and False otherwise.
    ''' </summary>
    Private ChargementEnCours As Boolean
    ''' <summary>
    ''' Filled by Add_PN: a new ArrayList holding one 14-slot Object array built from the active
    ''' price row, which the parent can read through GetInfosPN. It is Nothing until Add_PN first
    ''' runs.
    ''' </summary>
    Private InfosPN As ArrayList
#End Region

#Region "WithEvents"
    ''' <summary>
    ''' Parent order window. Because the field is WithEvents, assigning it through FenetreParent
    ''' attaches the FenParent_ handlers, which close this window or shift IndexLigneSpread.
    ''' </summary>
    WithEvents FenParent As FRM_PO
    ''' <summary>
    ''' Collection de fenêtres enfants (fils) contenues dans cette fenêtre. (Les fenêtres sur lesquelles ont aurait déclenché un clic-droit)
    ''' </summary>
    ''' <remarks></remarks>
    Private FenetresEnfants As ArrayList = New ArrayList
    ''' <summary>
    ''' Tab control of the parent order, set through ControlePOParent. open copies it onto a reused
    ''' window outside Creation mode. Its IndexLigneSpreadChanged and FermerFRMPOInfos events are
    ''' handled the same way as the parent window's.
    ''' </summary>
    WithEvents CPOParent As CTabPO
#End Region
    ''' <summary>
    ''' Column index of the hidden approved flag in the price grid. MiseEnFormeSpread declares
    ''' tabStyle(21), whose last slot is index 21, and AffichePricelist reads this column to colour
    ''' rows red.
    ''' </summary>
    Private m_idVendorApproved As Integer = 21

#End Region

    Private Sub FRM_POInfos_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    ''' <summary>
    ''' Returns True on every path. It looks for another FRM_POInfos already open for the same IDPN.
    ''' If one exists, this new instance is disposed and the existing window is reused; otherwise
    ''' this instance is shown.
    ''' </summary>
    Public Function open() As Boolean
        Dim Fenetre As Form
        Dim FenEnfantFormatee As FRM_POInfos
        ' Requires MdiParent to be set before the call, since the search runs over its MDI
        ' children.
        For Each Fenetre In MdiParent.MdiChildren
            ' And does not short-circuit, so both tests always run. The Me check stops this
            ' instance from matching itself.
            If TypeOf Fenetre Is FRM_POInfos And Fenetre IsNot Me Then

                FenEnfantFormatee = CType(Fenetre, FRM_POInfos)
                If FenEnfantFormatee.IDPN = IDPN Then
                    ' The same part is open in another mode. The existing window takes this
                    ' instance's parent, grid row, vendor, sheet index and mode, gets a new
                    ' caption and reloads its price list.
                    If FenEnfantFormatee.ModeOuverture <> Me.ModeOuverture Then
                        FenEnfantFormatee.FenetreParent = Me.FenetreParent
                        FenEnfantFormatee.IndexLigneSpread = Me.IndexLigneSpread
                        FenEnfantFormatee.IDFournisseur = Me.IDFournisseur
                        FenEnfantFormatee.IndexSheetView = Me.IndexSheetView
                        FenEnfantFormatee.ModeOuverture = Me.ModeOuverture
                        ' The caption is rebuilt from this instance's PO number, vendor and label,
                        ' for example the title resource followed by " - PO123 / VendorX / PN-1"
                        ' outside Creation, and only the part label in Creation.
                        If FenEnfantFormatee.ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then
                            FenEnfantFormatee.Text = ressource.GetString("Title_PNInfos") & " - " & NumeroPO & " / " & Me.Fournisseur & " / " & LibellePN
                            FenEnfantFormatee.ControlePOParent = CPOParent
                        Else
                            FenEnfantFormatee.Text = ressource.GetString("Title_PNInfos") & " - " & LibellePN
                        End If

                        ' Reapplies field inhibition, background colour and the Add item state for
                        ' the new mode. InitMenus is not run again, so menu visibility keeps the
                        ' rights read when the reused window first loaded.
                        FenEnfantFormatee.InitModeOuverture()
                        Fenetre = Nothing
                        ' This instance has not been shown yet, so it is disposed and the existing
                        ' window takes over. FenEnfantFormatee remains usable because it refers to
                        ' the other form.
                        Me.Dispose()

                        '----------------------------------------------------------------
                        ' On met à TRUE pour conserver l'ordre d'affichage par défaut 
                        ' qui est l'ouverture des PriceCat
                        ' et à FALSE pour que Like For Like soit affiché par défaut dès
                        ' l'ouverture du formulaire
                        '----------------------------------------------------------------
                        FenEnfantFormatee.TABPRICELISTDejaActive = False
                        ' Reloads the price grid with DisplayAll False. The flag stays False, so
                        ' selecting the price tab again later triggers another reload through
                        ' TAB_INFOS_PN_SelectedIndexChanged.
                        FenEnfantFormatee.AffichePricelist()
                        FenEnfantFormatee.Activate()
                        Return True
                    Else
                        ' The same part is already open in the same mode. Nothing is copied; the
                        ' duplicate is discarded and the existing window is brought to the front.
                        Fenetre = Nothing
                        Me.Dispose()
                        FenEnfantFormatee.Activate()
                        Return True
                    End If
                End If
            End If
        Next

        Fenetre = Nothing
        ' On n'a pas trouvé d'autre fenêtre ouverte
        ' avec les informations PN de ce fournisseur, On l'ouvre
        Me.Show()
        Return True
    End Function

#Region "Load/Affichage/Resize"
    ''' <summary>
    ''' Order matters here. The grids are formatted before any data is bound to their columns.
    ''' InitMenus sets menu visibility before InitModeOuverture, whose Add change applies only to a
    ''' visible item. The price list loads before its tab flag is set.
    ''' </summary>
    Private Sub FRM_POInfos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Raised at the start and lowered once the first price list load has finished.
        ChargementEnCours = True
        InitStyle(Me)
        InitMenuExtender(MenuExtender1)
        AfficheIcones()
        MiseEnFormeSpread()
        InitMenus()
        InitModeOuverture()

        ' Appends to the designer caption: PO number, vendor and part label outside Creation, and
        ' only the part label in Creation.
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then
            Me.Text = Me.Text & " - " & NumeroPO & " / " & Me.Fournisseur & " / " & LibellePN
        Else
            Me.Text = Me.Text & " - " & LibellePN
        End If
        ' Ligne ajoutée le 26/04/2011 ( on ne peut pas appeler cette fenêtre d'un fournisseur non existant (Numéro PO de type PO AOA/...) en mode modification)
        AffichePricelist(False)
        ' Marks the price tab as loaded, so selecting that tab does not query the web service a
        ' second time.
        TABPRICELISTDejaActive = True
        ChargementEnCours = False

        ' Repaints the certification column from m_dicPurchaseCertif. After a successful load,
        ' AffichePricelist has already done this. If the load returned early on an error, the
        ' dictionary is still the empty one created with the field.
        afficheCertifPriceList()
    End Sub

    ''' <summary>
    ''' Closes every child window registered in FenetresEnfants, in the order they were added,
    ''' before this window goes.
    ''' </summary>
    Private Sub FRM_POInfos_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim Fenetre As Form
        ' On ferme les fenêtres enfants ouvertes depuis cette fenêtre
        For Each Fenetre In FenetresEnfants
            ' Each child is brought forward before it is asked to close.
            Fenetre.Activate()
            Fenetre.Close()
            ' A child left with DialogResult Abort after Close stops the whole close. This window
            ' stays open and sets its own DialogResult to Abort, the same signal this loop checks,
            ' and the remaining children stay open.
            If Fenetre.DialogResult = System.Windows.Forms.DialogResult.Abort Then
                e.Cancel = True
                Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Affiche les certifications dans Pricelist
    ''' </summary>
    Private Sub afficheCertifPriceList()
        ' For each grid row, the hidden IDPRIXCAT value is looked up in m_dicPurchaseCertif.
        ' Module1.afficheCertif then receives either a copy of the matching certification or
        ' Nothing for that row's certification cell.
        Dim k As Integer = 0
        Dim lCert As TalvoVia.CCert = Nothing
        Dim realID As Integer
        For k = 0 To Me.FPS_PRICELIST_Sheet1.RowCount - 1
            ' The cell value is converted implicitly to Integer to serve as the dictionary key.
            realID = Me.FPS_PRICELIST_Sheet1.Cells(k, Constantes.FPS_COL_PO_PRICELIST_IDPRIXCAT).Value
            If Not Me.m_dicPurchaseCertif.ContainsKey(realID) Then
                lCert = Nothing
            Else
                lCert = Me.m_dicPurchaseCertif(realID).Copy
            End If
            ' Called for every row, so rows without an entry also receive Nothing and are rendered
            ' for that case, not skipped.
            Module1.afficheCertif(Me.FPS_PRICELIST_Sheet1.Cells(k, Constantes.FPS_COL_PO_PRICELIST_CERTIFICATION), lCert)
        Next
    End Sub

    ''' <summary>
    ''' Loads each tab the first time it is selected. The three DejaActive flags make later
    ''' selections of the same tab keep what is already shown. The cases compare the designer names
    ''' of the tab pages as strings, so a renamed page would never load.
    ''' </summary>
    Private Sub TAB_INFOS_PN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAB_INFOS_PN.SelectedIndexChanged
        Select Case TAB_INFOS_PN.SelectedTab.Name
            Case "TAB_PRICELIST"
                If Not TABPRICELISTDejaActive Then
                    AffichePricelist()
                    TABPRICELISTDejaActive = True
                End If
            Case "TAB_RFQ"
                If Not TABRFQDejaActive Then
                    AfficheInfosRFQ()
                    TABRFQDejaActive = True
                End If
            Case "TAB_PO"
                If Not TABPODejaActive Then
                    AfficheInfosPO()
                    TABPODejaActive = True
                End If
        End Select
    End Sub

#End Region

#Region "Réactions aux clics clavier/souris des utilisateurs dans les grilles"
#Region "Réactions scrolling fenêtre"
    ''' <summary>
    ''' A right-click on a data cell that is not already selected makes that row the only selection.
    ''' The menu states are then recomputed through the selection handler, View is forced on, and
    ''' Add is set according to the mode.
    ''' </summary>
    Private Sub FPS_PRICELIST_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PRICELIST.CellClick
        If (e.Button = Windows.Forms.MouseButtons.Right And Not (e.ColumnHeader)) Then
            ' Rows that are already selected keep their selection and menu states, so a
            ' right-click inside the selection changes nothing.
            If Not (FPS_PRICELIST_Sheet1.IsSelected(e.Row, -1)) Then
                FPS_PRICELIST_Sheet1.ClearSelection()
                '----------------------------------------------
                '	On redirige l'évènement de sélection 
                '	pour qu'il gère le menu contextuel
                '	adapté au mode d'ouverture du PN
                '----------------------------------------------
                FPS_PRICELIST_Sheet1.ActiveRowIndex = e.Row
                FPS_PRICELIST_Sheet1.AddSelection(e.Row, -1, 1, -1)
                ' The SelectionChanged handler is called directly with the sheet's first selection
                ' range, so the menu states follow the new one-row selection.
                FPS_PRICELIST_SelectionChanged(sender, New SelectionChangedEventArgs(e.View, FPS_PRICELIST_Sheet1.GetSelection(0)))

                ' View is then enabled in every mode, including single-vendor Creation.
                If CTXMNU_PRICELIST_VIEW.Visible Then CTXMNU_PRICELIST_VIEW.Enabled = True

                'Enabled Add menu
                Select Case ModeOuverture
                    ' Add stays off in Visualisation and in single-vendor Creation, and is on in
                    ' all-vendor Creation and in every other mode. Only visible items are changed,
                    ' so items hidden by InitMenus keep their state.
                    Case SPM_Core.Module1.ModeOuverture.Visualisation
                        If CTXMNU_PRICELIST_ADD.Visible Then CTXMNU_PRICELIST_ADD.Enabled = False
                    Case SPM_Core.Module1.ModeOuverture.Creation
                        If TousFournisseurs Then
                            If CTXMNU_PRICELIST_ADD.Visible Then CTXMNU_PRICELIST_ADD.Enabled = True
                        Else
                            If CTXMNU_PRICELIST_ADD.Visible Then CTXMNU_PRICELIST_ADD.Enabled = False
                        End If
                    Case Else
                        If CTXMNU_PRICELIST_ADD.Visible Then CTXMNU_PRICELIST_ADD.Enabled = True
                End Select

            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes View and Add from the number of selected rows and the opening mode. Each item is
    ''' enabled only when exactly one row is selected.
    ''' </summary>
    Private Sub FPS_PRICELIST_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) _
         Handles FPS_PRICELIST.SelectionChanged
        Dim NbSel As Integer = 0
        ' NbSel is the total row count over all selection ranges. For example, ranges of 1 and 2
        ' rows give 3, which disables both items; no selection gives 0 and does the same.
        For i As Integer = 0 To FPS_PRICELIST_Sheet1.GetSelections.GetUpperBound(0)
            NbSel += FPS_PRICELIST_Sheet1.GetSelections(i).RowCount
        Next
        ' Visualisation enables only View, never Add. Single-vendor Creation does the same.
        ' All-vendor Creation and every other mode tie both items to the one-row test.
        Select Case ModeOuverture
            Case SPM_Core.Module1.ModeOuverture.Visualisation
                If NbSel = 1 Then
                    If CTXMNU_PRICELIST_VIEW.Visible Then CTXMNU_PRICELIST_VIEW.Enabled = True
                Else
                    If CTXMNU_PRICELIST_VIEW.Visible Then CTXMNU_PRICELIST_VIEW.Enabled = False
                End If
                If CTXMNU_PRICELIST_ADD.Visible Then CTXMNU_PRICELIST_ADD.Enabled = False
            Case SPM_Core.Module1.ModeOuverture.Creation
                ' Seulement utile si ouvert à partir de la création d'un Call For Quotation
                If TousFournisseurs = False Then
                    If NbSel = 1 Then
                        If CTXMNU_PRICELIST_VIEW.Visible Then CTXMNU_PRICELIST_VIEW.Enabled = True
                    Else
                        If CTXMNU_PRICELIST_VIEW.Visible Then CTXMNU_PRICELIST_VIEW.Enabled = False
                    End If
                    If CTXMNU_PRICELIST_ADD.Visible Then CTXMNU_PRICELIST_ADD.Enabled = False
                Else
                    ' All-vendor Creation: View and Add both follow the one-row test.
                    If NbSel = 1 Then
                        If CTXMNU_PRICELIST_VIEW.Visible Then CTXMNU_PRICELIST_VIEW.Enabled = True
                        If CTXMNU_PRICELIST_ADD.Visible Then CTXMNU_PRICELIST_ADD.Enabled = True
                    Else
                        If CTXMNU_PRICELIST_VIEW.Visible Then CTXMNU_PRICELIST_VIEW.Enabled = False
                        If CTXMNU_PRICELIST_ADD.Visible Then CTXMNU_PRICELIST_ADD.Enabled = False
                    End If
                End If
            ' Modification and any other mode behave like all-vendor Creation.
            Case Else
                If NbSel = 1 Then
                    If CTXMNU_PRICELIST_VIEW.Visible Then CTXMNU_PRICELIST_VIEW.Enabled = True
                    If CTXMNU_PRICELIST_ADD.Visible Then CTXMNU_PRICELIST_ADD.Enabled = True
                Else
                    If CTXMNU_PRICELIST_VIEW.Visible Then CTXMNU_PRICELIST_VIEW.Enabled = False
                    If CTXMNU_PRICELIST_ADD.Visible Then CTXMNU_PRICELIST_ADD.Enabled = False
                End If

        End Select
    End Sub

    ''' <summary>
    ''' A double-click on a data row picks that price for the parent order and closes this window.
    ''' It depends on the View item's Enabled state, which the selection handlers set, not on Add.
    ''' </summary>
    Private Sub FPS_PRICELIST_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PRICELIST.CellDoubleClick
        If (Not (e.ColumnHeader) And CTXMNU_PRICELIST_VIEW.Enabled) Then
            Add_PN(sender, e)
            ' Closing happens after Add_PN has passed the data to the parent, so the parent
            ' receives it while this window is still open.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Builds a new InfosPN from the active row of the price grid and passes this window to the
    ''' parent FRM_PO, which can read the row back through GetInfosPN. Each call replaces the
    ''' previous list.
    ''' </summary>
    Public Sub Add_PN(ByVal sender As Object, ByVal e As System.EventArgs)
        InfosPN = New ArrayList
        With Me.FPS_PRICELIST_Sheet1
            Dim idPriceCatalogue As Integer
            ' Slots 0 to 13 hold: vendor id, "code - name", condition id and text, unit id and
            ' text, discounted price, currency id and text, lead time, MOQ, MOV, MLV, and the
            ' certification object or Nothing.
            Dim tabData(13) As Object
            tabData(0) = .Cells(.ActiveRowIndex, Constantes.FPS_COL_PO_PRICELIST_IDVENDOR).Value
            ' For example, code V01 and name Supplier give "V01 - Supplier".
            tabData(1) = .Cells(.ActiveRowIndex, Constantes.FPS_COL_PO_PRICELIST_CODE).Value & " - " & .Cells(.ActiveRowIndex, Constantes.FPS_COL_PO_PRICELIST_NAME).Value
            tabData(2) = .Cells(.ActiveRowIndex, Constantes.FPS_COL_PO_PRICELIST_IDCOND).Value
            tabData(3) = .Cells(.ActiveRowIndex, Constantes.FPS_COL_PO_PRICELIST_COND).Value
            tabData(4) = .Cells(.ActiveRowIndex, Constantes.FPS_COL_PO_PRICELIST_IDUOM).Value
            tabData(5) = .Cells(.ActiveRowIndex, Constantes.FPS_COL_PO_PRICELIST_UOM).Value
            tabData(6) = .Cells(.ActiveRowIndex, Constantes.FPS_COL_PO_PRICELIST_DISCOUNTED_PRICE).Value
            tabData(7) = .Cells(.ActiveRowIndex, Constantes.FPS_COL_PO_PRICELIST_IDCURRENCY).Value
            tabData(8) = .Cells(.ActiveRowIndex, Constantes.FPS_COL_PO_PRICELIST_CURRENCY).Value
            tabData(9) = .Cells(.ActiveRowIndex, Constantes.FPS_COL_PO_PRICELIST_LEADTIME).Value
            tabData(10) = .Cells(.ActiveRowIndex, Constantes.FPS_COL_PO_PRICELIST_MOQ).Value
            tabData(11) = .Cells(.ActiveRowIndex, Constantes.FPS_COL_PO_PRICELIST_MOV).Value
            tabData(12) = .Cells(.ActiveRowIndex, Constantes.FPS_COL_PO_PRICELIST_MLV).Value
            idPriceCatalogue = .Cells(.ActiveRowIndex, Constantes.FPS_COL_PO_PRICELIST_IDPRIXCAT).Value
            ' Slot 13 is filled only when the row's price catalogue id has an entry in
            ' m_dicPurchaseCertif; otherwise it stays Nothing.
            If Me.m_dicPurchaseCertif.ContainsKey(idPriceCatalogue) Then
                Dim lCopiedCert As TalvoVia.CCert = Me.m_dicPurchaseCertif(idPriceCatalogue)
                ' Unlike afficheCertifPriceList, no Copy is taken before the flag is set on the
                ' entry read from the dictionary.
                lCopiedCert.isFromOtherTable = True
                tabData(13) = lCopiedCert
            End If
            ' The list always holds exactly one array, for the active row only.
            Me.InfosPN.Add(tabData)
        End With
        ' FenetreParent must already hold an FRM_PO. If it is Nothing, the call inside the With
        ' fails with a NullReferenceException.
        With CType(FenetreParent, FRM_PO)
            .AjouteInfosPN(Me)
        End With
    End Sub

    ''' <summary>
    ''' Add from the context menu does the same as a double-click, but leaves this window open, so
    ''' several prices can be added in turn.
    ''' </summary>
    Private Sub CTXMNU_PRICELIST_ADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_PRICELIST_ADD.Click
        Add_PN(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the vendor of the active row in read-only mode. The vendor id comes from the hidden
    ''' IDVENDOR column, and this window is set as the vendor form's parent.
    ''' </summary>
    Private Sub CTXMNU_PRICELIST_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_PRICELIST_VIEW.Click
        Dim FOU As New FRM_VENDOR
        FOU.Mode = SPM_Core.Module1.ModeOuverture.Visualisation
        'Bug vue fournisseur non sélectionnant le bon lorsque l'on ouvre fournisseur par un clic droit sur PN depuis onglet infos PN
        FOU.IDTiers = FPS_PRICELIST_Sheet1.Cells(FPS_PRICELIST_Sheet1.ActiveRowIndex, FPS_COL_PO_PRICELIST_IDVENDOR).Value
        FOU.MdiParent = MdiParent
        FOU.FenetreParent = Me
        ' Only a form whose open returns True is registered, so the Closing handler closes it
        ' along with this window.
        If CType(FOU.open(), Boolean) Then
            FenetresEnfants.Add(FOU)
        End If
    End Sub

    ''' <summary>
    ''' A right-click on an unselected data row selects only that row, so the context menu acts on
    ''' it. Unlike the price grid, the menu states are not recomputed here.
    ''' </summary>
    Private Sub FPS_RFQ_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_RFQ.CellClick
        If (e.Button = Windows.Forms.MouseButtons.Right And Not (e.ColumnHeader)) Then
            If Not (FPS_RFQ_Sheet1.IsSelected(e.Row, -1)) Then
                FPS_RFQ_Sheet1.ClearSelection()
                FPS_RFQ_Sheet1.ActiveRowIndex = e.Row
                FPS_RFQ_Sheet1.AddSelection(e.Row, -1, 1, -1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A double-click goes through the View handler only when that item is enabled. AfficheInfosRFQ
    ''' enables it once rows have loaded and the item is visible.
    ''' </summary>
    Private Sub FPS_RFQ_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_RFQ.CellDoubleClick
        If (Not (e.ColumnHeader) And CTXMNU_RFQ_VIEW.Enabled) Then
            CTXMNU_RFQ_VIEW_Click(sender, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Opens the quote of the active row in read-only mode and registers it as a child only if its
    ''' open returns True.
    ''' </summary>
    Private Sub CTXMNU_RFQ_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_RFQ_VIEW.Click
        ' Methode ouvrir Form
        Dim FEN_DEVIS_FOUR As New FRM_RFQ
        ' The quote id comes from the hidden IDRFQ column of the active row.
        FEN_DEVIS_FOUR.IDRFQ = FPS_RFQ_Sheet1.Cells(FPS_RFQ_Sheet1.ActiveRowIndex, FPS_COL_PO_RFQ_IDRFQ).Value
        FEN_DEVIS_FOUR.MdiParent = MdiParent
        FEN_DEVIS_FOUR.Mode = SPM_Core.Module1.ModeOuverture.Visualisation

        If CType(FEN_DEVIS_FOUR.open(), Boolean) Then
            FenetresEnfants.Add(FEN_DEVIS_FOUR)
        End If
    End Sub

    ''' <summary>
    ''' Enter (character 13) opens the active quote, under the same Enabled check as a double-click.
    ''' </summary>
    Private Sub FPS_RFQ_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_RFQ.KeyPress
        If e.KeyChar = ChrW(13) And CTXMNU_RFQ_VIEW.Enabled Then CTXMNU_RFQ_VIEW_Click(sender, New EventArgs)
    End Sub

    Private Sub FPS_RFQ_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_RFQ.ButtonClicked
        If TypeOf e.EditingControl Is FarPoint.Win.FpButton Then
            Select Case e.Column
                Case Constantes.FPS_COL_PO_RFQ_CERTIFICATION_BUTTON
                    ' Certification
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same right-click row selection as the quote grid, with no menu recomputation.
    ''' </summary>
    Private Sub FPS_PO_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PO.CellClick
        If (e.Button = Windows.Forms.MouseButtons.Right And Not (e.ColumnHeader)) Then
            If Not (FPS_PO_Sheet1.IsSelected(e.Row, -1)) Then
                FPS_PO_Sheet1.ClearSelection()
                FPS_PO_Sheet1.ActiveRowIndex = e.Row
                FPS_PO_Sheet1.AddSelection(e.Row, -1, 1, -1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A double-click opens the active order when the View item is enabled.
    ''' </summary>
    Private Sub FPS_PO_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PO.CellDoubleClick
        If (Not (e.ColumnHeader) And CTXMNU_PO_VIEW.Enabled) Then
            CTXMNU_PO_VIEW_Click(sender, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Opens the order of the active row, as the PO list does (FRM_PO takes CONSULT, which
    ''' Visualisation stands on, for its consolidation view); its mode then follows the user's
    ''' rights. Mode and id go through the constructor rather than through properties.
    ''' </summary>
    Private Sub CTXMNU_PO_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_PO_VIEW.Click
        ' Methode ouvrir Form
        Dim FEN_PO As New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, FPS_PO_Sheet1.Cells(FPS_PO_Sheet1.ActiveRowIndex, Constantes.FPS_COL_PO_PO_IDPO).Value)
        ' The order id is read from the hidden IDPO column of the active row and passed to the
        ' constructor together with Modification. The window becomes a child only if its open
        ' returns True.
        FEN_PO.MdiParent = MdiParent
        If CType(FEN_PO.open(), Boolean) Then
            FenetresEnfants.Add(FEN_PO)
        End If
    End Sub

    ''' <summary>
    ''' Enter opens the active order, as a double-click does.
    ''' </summary>
    Private Sub FPS_PO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_PO.KeyPress
        If e.KeyChar = ChrW(13) And CTXMNU_PO_VIEW.Enabled Then CTXMNU_PO_VIEW_Click(sender, New EventArgs)
    End Sub

    Private Sub FPS_PO_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_PO.ButtonClicked
        If TypeOf e.EditingControl Is FarPoint.Win.FpButton Then
            Select Case e.Column
                Case Constantes.FPS_COL_PO_PO_CERTIFICATION_BUTTON
                    ' Certification
            End Select
        End If
    End Sub
#End Region

#End Region

#Region "Mise en forme spreads"
    ''' <summary>
    ''' Describes every column of the three grids as a SpreadColumn entry indexed by its column
    ''' constant, then passes each array to InitSpread. Champs holds a field name such as IDPRIXCAT;
    ''' certification and button columns have none and are filled in code.
    ''' </summary>
    Private Sub MiseEnFormeSpread()
        Dim ButtonCellType As ButtonCellType

        '////////////////////////////////////////////////////////
        '/////////////////  Pricelist
        '////////////////////////////////////////////////////////    
        With Me.FPS_PRICELIST_Sheet1
            ' 22 slots, indexes 0 to 21. Every price list column constant and m_idVendorApproved
            ' must fall in this range, or the assignments throw IndexOutOfRangeException.
            Dim tabStyle(21) As Module1.SpreadColumn
            ' The hidden id columns hold the keys that Add_PN, the vendor viewer and the
            ' certification lookup read from the active row.
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDVENDOR).HeaderText = "IDVENDOR"
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDVENDOR).Width = Constantes.FPS_COLWIDTH_ID
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDVENDOR).Visible = False
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDVENDOR).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDVENDOR).Champs = "IDTIERS"

            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDCOND).HeaderText = "IDCOND"
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDCOND).Width = Constantes.FPS_COLWIDTH_ID
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDCOND).Visible = False
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDCOND).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDCOND).Champs = "IDCOND"

            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDUOM).HeaderText = "IDUOM"
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDUOM).Width = Constantes.FPS_COLWIDTH_ID
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDUOM).Visible = False
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDUOM).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDUOM).Champs = "IDUOM"

            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDCURRENCY).HeaderText = "IDDEVISE"
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDCURRENCY).Width = Constantes.FPS_COLWIDTH_ID
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDCURRENCY).Visible = False
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDCURRENCY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDCURRENCY).Champs = "IDDEVISE"

            tabStyle(Constantes.FPS_COL_PO_PRICELIST_CODE).HeaderText = ressource.GetString("Header_Code")
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_CODE).Width = Constantes.FPS_COLWIDTH_CODE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_CODE).Visible = Constantes.FPS_COL_PO_PRICELIST_CODE_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_CODE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_CODE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_CODE).Champs = "CODE"

            tabStyle(Constantes.FPS_COL_PO_PRICELIST_NAME).HeaderText = ressource.GetString("Header_Name")
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_NAME).Width = Constantes.FPS_COLWIDTH_NAME
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_NAME).Visible = Constantes.FPS_COL_PO_PRICELIST_NAME_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_NAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_NAME).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_NAME).Champs = "NOM"

            tabStyle(Constantes.FPS_COL_PO_PRICELIST_COND).HeaderText = ressource.GetString("Header_Cond")
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_COND).Width = Constantes.FPS_COLWIDTH_CD
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_COND).Visible = Constantes.FPS_COL_PO_PRICELIST_COND_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_COND).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_COND).Champs = "COND"

            tabStyle(Constantes.FPS_COL_PO_PRICELIST_UOM).HeaderText = ressource.GetString("Header_UOM")
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_UOM).Width = Constantes.FPS_COLWIDTH_UOM
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_UOM).Visible = Constantes.FPS_COL_PO_PRICELIST_UOM_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_UOM).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_UOM).Champs = "UOM"

            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MINQTY).HeaderText = ressource.GetString("Header_MinQty")
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MINQTY).Width = Constantes.FPS_COLWIDTH_QTY
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MINQTY).Visible = Constantes.FPS_COL_PO_PRICELIST_MINQTY_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MINQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MINQTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MINQTY).Champs = "BORNEMIN"

            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MAXQTY).HeaderText = ressource.GetString("Header_MaxQty")
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MAXQTY).Width = Constantes.FPS_COLWIDTH_QTY
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MAXQTY).Visible = Constantes.FPS_COL_PO_PRICELIST_MAXQTY_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MAXQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MAXQTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MAXQTY).Champs = "BORNEMAX"

            tabStyle(Constantes.FPS_COL_PO_PRICELIST_PURCHASEUNITPRICE).HeaderText = ressource.GetString("Header_PurchasePrice")
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_PURCHASEUNITPRICE).Width = Constantes.FPS_COLWIDTH_PRICE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_PURCHASEUNITPRICE).Visible = FPS_COL_PO_PRICELIST_PURCHASEUNITPRICE_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_PURCHASEUNITPRICE).CellType = Module1.PriceCell
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_PURCHASEUNITPRICE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_PURCHASEUNITPRICE).Champs = "PRIX"

            tabStyle(Constantes.FPS_COL_PO_PRICELIST_LEADTIME).HeaderText = ressource.GetString("Header_LeadTime")
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_LEADTIME).Width = Constantes.FPS_COLWIDTH_LEADTIME
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_LEADTIME).Visible = Constantes.FPS_COL_PO_PRICELIST_LEADTIME_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_LEADTIME).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_LEADTIME).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_LEADTIME).Champs = "DELAIS"

            tabStyle(Constantes.FPS_COL_PO_PRICELIST_PRICEDATE).HeaderText = ressource.GetString("Header_PriceDate")
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_PRICEDATE).Width = Constantes.FPS_COLWIDTH_DATE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_PRICEDATE).Visible = Constantes.FPS_COL_PO_PRICELIST_PRICEDATE_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_PRICEDATE).CellType = Module1.DateTimeCell
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_PRICEDATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_PRICEDATE).Champs = "DATEPRIX"

            tabStyle(Constantes.FPS_COL_PO_PRICELIST_DISCOUNT).HeaderText = ressource.GetString("Header_Discount")
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_DISCOUNT).Width = Constantes.FPS_COLWIDTH_PERCENT
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_DISCOUNT).Visible = Constantes.FPS_COL_PO_PRICELIST_DISCOUNT_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_DISCOUNT).CellType = New FarPoint.Win.Spread.CellType.PercentCellType
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_DISCOUNT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_DISCOUNT).Champs = "REMISE"

            tabStyle(Constantes.FPS_COL_PO_PRICELIST_DISCOUNTED_PRICE).HeaderText = ressource.GetString("Header_DiscountedPrice")
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_DISCOUNTED_PRICE).Width = Constantes.FPS_COLWIDTH_PRICE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_DISCOUNTED_PRICE).Visible = Constantes.FPS_COL_PO_PRICELIST_DISCOUNTED_PRICE_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_DISCOUNTED_PRICE).CellType = Module1.PriceCell
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_DISCOUNTED_PRICE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_DISCOUNTED_PRICE).Champs = "PRIXREMISE"

            tabStyle(Constantes.FPS_COL_PO_PRICELIST_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_CURRENCY).Visible = Constantes.FPS_COL_PO_PRICELIST_CURRENCY_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_CURRENCY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_CURRENCY).Champs = "DEVISE"

            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MOQ).HeaderText = ressource.GetString("Header_MOQ")
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MOQ).Width = Constantes.FPS_COLWIDTH_QTY
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MOQ).Visible = Constantes.FPS_COL_PO_PRICELIST_MOQ_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MOQ).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MOQ).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MOQ).Champs = "MOQ"

            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MOV).HeaderText = ressource.GetString("Header_MOV")
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MOV).Width = Constantes.FPS_COLWIDTH_PRICE
            ' MOV and MLV use the MOQ visibility constant, so the three columns show or hide
            ' together.
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MOV).Visible = Constantes.FPS_COL_PO_PRICELIST_MOQ_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MOV).CellType = Module1.PriceCell
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MOV).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MOV).Champs = "MOV"

            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MLV).HeaderText = ressource.GetString("Header_MLV")
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MLV).Width = Constantes.FPS_COLWIDTH_PRICE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MLV).Visible = Constantes.FPS_COL_PO_PRICELIST_MOQ_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MLV).CellType = Module1.PriceCell
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MLV).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_MLV).Champs = "MLV"

            ' The certification column has no Champs and is locked; afficheCertifPriceList fills
            ' it row by row.
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_CERTIFICATION).Width = Constantes.FPS_COLWIDTH_CERTIFICATION
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_CERTIFICATION).Visible = Constantes.FPS_COL_PO_PRICELIST_CERTIFICATION_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_CERTIFICATION).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_CERTIFICATION).Locked = True

            ' Hidden price catalogue id, used as the key into m_dicPurchaseCertif and read by
            ' Add_PN.
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDPRIXCAT).HeaderText = ""
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDPRIXCAT).Width = 20
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDPRIXCAT).Visible = False
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDPRIXCAT).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDPRIXCAT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PRICELIST_IDPRIXCAT).Champs = "IDPRIXCAT"

            ' Hidden approved column at index m_idVendorApproved. AffichePricelist colours a row
            ' red when this value compares equal to Nothing.
            tabStyle(m_idVendorApproved).HeaderText = "approved"
            tabStyle(m_idVendorApproved).Width = Constantes.FPS_COLWIDTH_ID
            tabStyle(m_idVendorApproved).Visible = False
            tabStyle(m_idVendorApproved).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            tabStyle(m_idVendorApproved).Champs = "approved"

            ' The sheet is set up with ExtendedSelect and then switched to SingleSelect, so a
            ' click picks one row and Add_PN's active row is the one the user chose.
            InitSpread(Me.FPS_PRICELIST_Sheet1, tabStyle, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18)
            Me.FPS_PRICELIST_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
            FPS_PRICELIST.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        End With
        '////////////////////////////////////////////////////////
        '/////////////////  Demandes d'approvisionnement
        '////////////////////////////////////////////////////////
        With Me.FPS_RFQ_Sheet1
            ' 16 slots, indexes 0 to 15, for the quote grid.
            Dim tabStyle(15) As Module1.SpreadColumn

            tabStyle(Constantes.FPS_COL_PO_RFQ_IDRFQ).HeaderText = "IDRFQ"
            tabStyle(Constantes.FPS_COL_PO_RFQ_IDRFQ).Width = Constantes.FPS_COLWIDTH_ID
            tabStyle(Constantes.FPS_COL_PO_RFQ_IDRFQ).Visible = False
            tabStyle(Constantes.FPS_COL_PO_RFQ_IDRFQ).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            tabStyle(Constantes.FPS_COL_PO_RFQ_IDRFQ).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_RFQ_IDRFQ).Champs = "IDDEVISFOUR"
            ' Every quote column except the certification button is locked, so the grid is
            ' read-only.
            tabStyle(Constantes.FPS_COL_PO_RFQ_IDRFQ).Locked = True

            tabStyle(Constantes.FPS_COL_PO_RFQ_NUMBER).HeaderText = ressource.GetString("Header_RFQNumber")
            tabStyle(Constantes.FPS_COL_PO_RFQ_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
            tabStyle(Constantes.FPS_COL_PO_RFQ_NUMBER).Visible = Constantes.FPS_COL_PO_RFQ_NUMBER_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_RFQ_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_RFQ_NUMBER).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_RFQ_NUMBER).Champs = "NUMDOC"
            tabStyle(Constantes.FPS_COL_PO_RFQ_NUMBER).Locked = True

            tabStyle(Constantes.FPS_COL_PO_RFQ_STATUS).HeaderText = ressource.GetString("Header_Status")
            tabStyle(Constantes.FPS_COL_PO_RFQ_STATUS).Width = Constantes.FPS_COLWIDTH_STATUS
            tabStyle(Constantes.FPS_COL_PO_RFQ_STATUS).Visible = Constantes.FPS_COL_PO_RFQ_STATUS_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_RFQ_STATUS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_RFQ_STATUS).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_RFQ_STATUS).Champs = "STATUT"
            tabStyle(Constantes.FPS_COL_PO_RFQ_STATUS).Locked = True

            tabStyle(Constantes.FPS_COL_PO_RFQ_VENDOR).HeaderText = ressource.GetString("Header_Vendor")
            tabStyle(Constantes.FPS_COL_PO_RFQ_VENDOR).Width = Constantes.FPS_COLWIDTH_THIRD
            tabStyle(Constantes.FPS_COL_PO_RFQ_VENDOR).Visible = Constantes.FPS_COL_PO_RFQ_VENDOR_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_RFQ_VENDOR).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_RFQ_VENDOR).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_RFQ_VENDOR).Champs = "FOUR"
            tabStyle(Constantes.FPS_COL_PO_RFQ_VENDOR).Locked = True

            tabStyle(Constantes.FPS_COL_PO_RFQ_UNITPRICE).HeaderText = ressource.GetString("Header_UnitPrice")
            tabStyle(Constantes.FPS_COL_PO_RFQ_UNITPRICE).Width = Constantes.FPS_COLWIDTH_PRICE
            tabStyle(Constantes.FPS_COL_PO_RFQ_UNITPRICE).Visible = Constantes.FPS_COL_PO_RFQ_UNITPRICE_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_RFQ_UNITPRICE).CellType = Module1.PriceCell
            tabStyle(Constantes.FPS_COL_PO_RFQ_UNITPRICE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            tabStyle(Constantes.FPS_COL_PO_RFQ_UNITPRICE).Champs = "PRIXUNIT"
            tabStyle(Constantes.FPS_COL_PO_RFQ_UNITPRICE).Locked = True

            tabStyle(Constantes.FPS_COL_PO_RFQ_DEVISE).HeaderText = ressource.GetString("Header_Currency")
            tabStyle(Constantes.FPS_COL_PO_RFQ_DEVISE).Width = Constantes.FPS_COLWIDTH_CURRENCY
            tabStyle(Constantes.FPS_COL_PO_RFQ_DEVISE).Visible = Constantes.FPS_COL_PO_RFQ_DEVISE_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_RFQ_DEVISE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_RFQ_DEVISE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_RFQ_DEVISE).Champs = "DEVISE"
            tabStyle(Constantes.FPS_COL_PO_RFQ_DEVISE).Locked = True

            tabStyle(Constantes.FPS_COL_PO_RFQ_PRIORITYLEVEL).HeaderText = ressource.GetString("Header_PriorityLevel")
            tabStyle(Constantes.FPS_COL_PO_RFQ_PRIORITYLEVEL).Width = Constantes.FPS_COLWIDTH_PRIORITY
            tabStyle(Constantes.FPS_COL_PO_RFQ_PRIORITYLEVEL).Visible = Constantes.FPS_COL_PO_RFQ_PRIORITYLEVEL_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_RFQ_PRIORITYLEVEL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_RFQ_PRIORITYLEVEL).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_RFQ_PRIORITYLEVEL).Champs = "CRITICITE"
            tabStyle(Constantes.FPS_COL_PO_RFQ_PRIORITYLEVEL).Locked = True

            tabStyle(Constantes.FPS_COL_PO_RFQ_DATE).HeaderText = ressource.GetString("Header_Date")
            tabStyle(Constantes.FPS_COL_PO_RFQ_DATE).Width = Constantes.FPS_COLWIDTH_DATE
            tabStyle(Constantes.FPS_COL_PO_RFQ_DATE).Visible = Constantes.FPS_COL_PO_RFQ_DATE_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_RFQ_DATE).CellType = Module1.DateTimeCell
            tabStyle(Constantes.FPS_COL_PO_RFQ_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_RFQ_DATE).Champs = "DATEDEVIS"
            tabStyle(Constantes.FPS_COL_PO_RFQ_DATE).Locked = True

            tabStyle(Constantes.FPS_COL_PO_RFQ_COND).HeaderText = ressource.GetString("Header_Cond")
            tabStyle(Constantes.FPS_COL_PO_RFQ_COND).Width = Constantes.FPS_COLWIDTH_CD
            tabStyle(Constantes.FPS_COL_PO_RFQ_COND).Visible = Constantes.FPS_COL_PO_RFQ_COND_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_RFQ_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_RFQ_COND).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_RFQ_COND).Champs = "COND"
            tabStyle(Constantes.FPS_COL_PO_RFQ_COND).Locked = True

            tabStyle(Constantes.FPS_COL_PO_RFQ_MINQTY).HeaderText = ressource.GetString("Header_MinQty")
            tabStyle(Constantes.FPS_COL_PO_RFQ_MINQTY).Width = Constantes.FPS_COLWIDTH_QTY
            tabStyle(Constantes.FPS_COL_PO_RFQ_MINQTY).Visible = Constantes.FPS_COL_PO_RFQ_MINQTY_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_RFQ_MINQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            tabStyle(Constantes.FPS_COL_PO_RFQ_MINQTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            tabStyle(Constantes.FPS_COL_PO_RFQ_MINQTY).Champs = "BORNEMIN"
            tabStyle(Constantes.FPS_COL_PO_RFQ_MINQTY).Locked = True

            tabStyle(Constantes.FPS_COL_PO_RFQ_MAXQTY).HeaderText = ressource.GetString("Header_MaxQty")
            tabStyle(Constantes.FPS_COL_PO_RFQ_MAXQTY).Width = Constantes.FPS_COLWIDTH_QTY
            tabStyle(Constantes.FPS_COL_PO_RFQ_MAXQTY).Visible = Constantes.FPS_COL_PO_RFQ_MAXQTY_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_RFQ_MAXQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            tabStyle(Constantes.FPS_COL_PO_RFQ_MAXQTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            tabStyle(Constantes.FPS_COL_PO_RFQ_MAXQTY).Champs = "BORNEMAX"
            tabStyle(Constantes.FPS_COL_PO_RFQ_MAXQTY).Locked = True

            tabStyle(Constantes.FPS_COL_PO_RFQ_UOM).HeaderText = ressource.GetString("Header_UOM")
            tabStyle(Constantes.FPS_COL_PO_RFQ_UOM).Width = Constantes.FPS_COLWIDTH_UOM
            tabStyle(Constantes.FPS_COL_PO_RFQ_UOM).Visible = Constantes.FPS_COL_PO_RFQ_UOM_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_RFQ_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_RFQ_UOM).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_RFQ_UOM).Champs = "UOM"
            tabStyle(Constantes.FPS_COL_PO_RFQ_UOM).Locked = True

            tabStyle(Constantes.FPS_COL_PO_RFQ_LEADTIME).HeaderText = ressource.GetString("Header_LeadTime")
            tabStyle(Constantes.FPS_COL_PO_RFQ_LEADTIME).Width = Constantes.FPS_COLWIDTH_LEADTIME
            tabStyle(Constantes.FPS_COL_PO_RFQ_LEADTIME).Visible = Constantes.FPS_COL_PO_RFQ_LEADTIME_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_RFQ_LEADTIME).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            tabStyle(Constantes.FPS_COL_PO_RFQ_LEADTIME).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_RFQ_LEADTIME).Champs = "DELAIS"
            tabStyle(Constantes.FPS_COL_PO_RFQ_LEADTIME).Locked = True

            tabStyle(Constantes.FPS_COL_PO_RFQ_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
            tabStyle(Constantes.FPS_COL_PO_RFQ_CERTIFICATION).Width = Constantes.FPS_COLWIDTH_CERTIFICATION
            tabStyle(Constantes.FPS_COL_PO_RFQ_CERTIFICATION).Visible = Constantes.FPS_COL_PO_RFQ_CERTIFICATION_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_RFQ_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_RFQ_CERTIFICATION).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_RFQ_CERTIFICATION).Locked = True

            ' One ButtonCellType showing "..." is used for the certification button column, which
            ' stays hidden in the quote grid.
            ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType
            ButtonCellType.Text = "..."
            tabStyle(Constantes.FPS_COL_PO_RFQ_CERTIFICATION_BUTTON).HeaderText = ""
            tabStyle(Constantes.FPS_COL_PO_RFQ_CERTIFICATION_BUTTON).Width = Constantes.FPS_COLWIDTH_BUTTON
            tabStyle(Constantes.FPS_COL_PO_RFQ_CERTIFICATION_BUTTON).Visible = False
            tabStyle(Constantes.FPS_COL_PO_RFQ_CERTIFICATION_BUTTON).CellType = ButtonCellType
            ' The button column is left unlocked so its button can raise ButtonClicked.
            tabStyle(Constantes.FPS_COL_PO_RFQ_CERTIFICATION_BUTTON).Locked = False

            tabStyle(Constantes.FPS_COL_PO_RFQ_PO_NUMBER).HeaderText = ressource.GetString("Header_PONumber")
            tabStyle(Constantes.FPS_COL_PO_RFQ_PO_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
            tabStyle(Constantes.FPS_COL_PO_RFQ_PO_NUMBER).Visible = Constantes.FPS_COL_PO_RFQ_PO_NUMBER_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_RFQ_PO_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_RFQ_PO_NUMBER).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_RFQ_PO_NUMBER).Champs = "NUMDOCPO"
            tabStyle(Constantes.FPS_COL_PO_RFQ_PO_NUMBER).Locked = True

            ' The quote grid works in RowMode and uses the same floating text tips as the price
            ' grid.
            InitSpread(Me.FPS_RFQ_Sheet1, tabStyle, 0, FarPoint.Win.Spread.OperationMode.RowMode, 18)
            FPS_RFQ.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating

            ' The unit price and certification header cells each span two columns, so each header
            ' also covers the column to its right.
            Me.FPS_RFQ_Sheet1.ColumnHeader.Cells(0, Constantes.FPS_COL_PO_RFQ_UNITPRICE).ColumnSpan = 2
            Me.FPS_RFQ_Sheet1.ColumnHeader.Cells(0, Constantes.FPS_COL_PO_RFQ_CERTIFICATION).ColumnSpan = 2
        End With
        '////////////////////////////////////////////////////////
        '/////////////////  Purchase Orders
        '////////////////////////////////////////////////////////
        With Me.FPS_PO_Sheet1
            ' 17 slots, indexes 0 to 16, for the order grid.
            Dim tabStyle(16) As Module1.SpreadColumn

            tabStyle(Constantes.FPS_COL_PO_PO_IDPO).HeaderText = "IDPO"
            tabStyle(Constantes.FPS_COL_PO_PO_IDPO).Width = Constantes.FPS_COLWIDTH_ID
            tabStyle(Constantes.FPS_COL_PO_PO_IDPO).Visible = False
            tabStyle(Constantes.FPS_COL_PO_PO_IDPO).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            tabStyle(Constantes.FPS_COL_PO_PO_IDPO).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PO_IDPO).Champs = "IDCMDFOUR"
            tabStyle(Constantes.FPS_COL_PO_PO_IDPO).Locked = True

            tabStyle(Constantes.FPS_COL_PO_PO_NUMBER).HeaderText = ressource.GetString("Header_PONumber")
            tabStyle(Constantes.FPS_COL_PO_PO_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
            tabStyle(Constantes.FPS_COL_PO_PO_NUMBER).Visible = Constantes.FPS_COL_PO_PO_NUMBER_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PO_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_PO_NUMBER).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PO_NUMBER).Champs = "NUMDOC"
            tabStyle(Constantes.FPS_COL_PO_PO_NUMBER).Locked = True

            tabStyle(Constantes.FPS_COL_PO_PO_STATUS).HeaderText = ressource.GetString("Header_Status")
            tabStyle(Constantes.FPS_COL_PO_PO_STATUS).Width = Constantes.FPS_COLWIDTH_STATUS
            tabStyle(Constantes.FPS_COL_PO_PO_STATUS).Visible = Constantes.FPS_COL_PO_PO_STATUS_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PO_STATUS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_PO_STATUS).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PO_STATUS).Champs = "STATUT"
            tabStyle(Constantes.FPS_COL_PO_PO_STATUS).Locked = True

            tabStyle(Constantes.FPS_COL_PO_PO_VENDOR).HeaderText = ressource.GetString("Header_Vendor")
            tabStyle(Constantes.FPS_COL_PO_PO_VENDOR).Width = Constantes.FPS_COLWIDTH_THIRD
            tabStyle(Constantes.FPS_COL_PO_PO_VENDOR).Visible = Constantes.FPS_COL_PO_PO_VENDOR_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PO_VENDOR).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_PO_VENDOR).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PO_VENDOR).Champs = "FOUR"
            tabStyle(Constantes.FPS_COL_PO_PO_VENDOR).Locked = True

            tabStyle(Constantes.FPS_COL_PO_PO_UNITPRICE).HeaderText = ressource.GetString("Header_UnitPrice")
            tabStyle(Constantes.FPS_COL_PO_PO_UNITPRICE).Width = Constantes.FPS_COLWIDTH_PRICE
            tabStyle(Constantes.FPS_COL_PO_PO_UNITPRICE).Visible = Constantes.FPS_COL_PO_PO_UNITPRICE_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PO_UNITPRICE).CellType = Module1.PriceCell
            tabStyle(Constantes.FPS_COL_PO_PO_UNITPRICE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            tabStyle(Constantes.FPS_COL_PO_PO_UNITPRICE).Champs = "PRIXUNIT"
            tabStyle(Constantes.FPS_COL_PO_PO_UNITPRICE).Locked = True

            tabStyle(Constantes.FPS_COL_PO_PO_DEVISE).HeaderText = ressource.GetString("Header_Currency")
            tabStyle(Constantes.FPS_COL_PO_PO_DEVISE).Width = Constantes.FPS_COLWIDTH_CURRENCY
            tabStyle(Constantes.FPS_COL_PO_PO_DEVISE).Visible = Constantes.FPS_COL_PO_PO_DEVISE_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PO_DEVISE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_PO_DEVISE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PO_DEVISE).Champs = "DEVISE"
            tabStyle(Constantes.FPS_COL_PO_PO_DEVISE).Locked = True

            tabStyle(Constantes.FPS_COL_PO_PO_PRIORITYLEVEL).HeaderText = ressource.GetString("Header_PriorityLevel")
            tabStyle(Constantes.FPS_COL_PO_PO_PRIORITYLEVEL).Width = Constantes.FPS_COLWIDTH_PRIORITY
            tabStyle(Constantes.FPS_COL_PO_PO_PRIORITYLEVEL).Visible = Constantes.FPS_COL_PO_PO_PRIORITYLEVEL_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PO_PRIORITYLEVEL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_PO_PRIORITYLEVEL).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PO_PRIORITYLEVEL).Champs = "CRITICITE"
            tabStyle(Constantes.FPS_COL_PO_PO_PRIORITYLEVEL).Locked = True

            tabStyle(Constantes.FPS_COL_PO_PO_DATE).HeaderText = ressource.GetString("Header_Date")
            tabStyle(Constantes.FPS_COL_PO_PO_DATE).Width = Constantes.FPS_COLWIDTH_DATE
            tabStyle(Constantes.FPS_COL_PO_PO_DATE).Visible = Constantes.FPS_COL_PO_PO_DATE_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PO_DATE).CellType = Module1.DateTimeCell
            tabStyle(Constantes.FPS_COL_PO_PO_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PO_DATE).Champs = "DATECMD"
            tabStyle(Constantes.FPS_COL_PO_PO_DATE).Locked = True

            tabStyle(Constantes.FPS_COL_PO_PO_COND).HeaderText = ressource.GetString("Header_Cond")
            tabStyle(Constantes.FPS_COL_PO_PO_COND).Width = Constantes.FPS_COLWIDTH_CD
            tabStyle(Constantes.FPS_COL_PO_PO_COND).Visible = Constantes.FPS_COL_PO_PO_COND_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PO_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_PO_COND).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PO_COND).Champs = "COND"
            tabStyle(Constantes.FPS_COL_PO_PO_COND).Locked = True

            tabStyle(Constantes.FPS_COL_PO_PO_MINQTY).HeaderText = ressource.GetString("Header_MinQty")
            tabStyle(Constantes.FPS_COL_PO_PO_MINQTY).Width = Constantes.FPS_COLWIDTH_QTY
            tabStyle(Constantes.FPS_COL_PO_PO_MINQTY).Visible = Constantes.FPS_COL_PO_PO_MINQTY_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PO_MINQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            tabStyle(Constantes.FPS_COL_PO_PO_MINQTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            tabStyle(Constantes.FPS_COL_PO_PO_MINQTY).Champs = "BORNEMIN"
            tabStyle(Constantes.FPS_COL_PO_PO_MINQTY).Locked = True

            tabStyle(Constantes.FPS_COL_PO_PO_MAXQTY).HeaderText = ressource.GetString("Header_MaxQty")
            tabStyle(Constantes.FPS_COL_PO_PO_MAXQTY).Width = Constantes.FPS_COLWIDTH_QTY
            tabStyle(Constantes.FPS_COL_PO_PO_MAXQTY).Visible = Constantes.FPS_COL_PO_PO_MAXQTY_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PO_MAXQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            tabStyle(Constantes.FPS_COL_PO_PO_MAXQTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            tabStyle(Constantes.FPS_COL_PO_PO_MAXQTY).Champs = "BORNEMAX"
            tabStyle(Constantes.FPS_COL_PO_PO_MAXQTY).Locked = True

            tabStyle(Constantes.FPS_COL_PO_PO_UOM).HeaderText = ressource.GetString("Header_UOM")
            tabStyle(Constantes.FPS_COL_PO_PO_UOM).Width = Constantes.FPS_COLWIDTH_UOM
            tabStyle(Constantes.FPS_COL_PO_PO_UOM).Visible = Constantes.FPS_COL_PO_PO_UOM_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PO_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_PO_UOM).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PO_UOM).Champs = "UOM"
            tabStyle(Constantes.FPS_COL_PO_PO_UOM).Locked = True

            tabStyle(Constantes.FPS_COL_PO_PO_LEADTIME).HeaderText = ressource.GetString("Header_LeadTime")
            tabStyle(Constantes.FPS_COL_PO_PO_LEADTIME).Width = Constantes.FPS_COLWIDTH_LEADTIME
            tabStyle(Constantes.FPS_COL_PO_PO_LEADTIME).Visible = Constantes.FPS_COL_PO_PO_LEADTIME_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PO_LEADTIME).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            tabStyle(Constantes.FPS_COL_PO_PO_LEADTIME).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PO_LEADTIME).Champs = "DELAIS"
            tabStyle(Constantes.FPS_COL_PO_PO_LEADTIME).Locked = True

            tabStyle(Constantes.FPS_COL_PO_PO_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
            tabStyle(Constantes.FPS_COL_PO_PO_CERTIFICATION).Width = Constantes.FPS_COLWIDTH_CERTIFICATION
            tabStyle(Constantes.FPS_COL_PO_PO_CERTIFICATION).Visible = Constantes.FPS_COL_PO_PO_CERTIFICATION_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PO_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_PO_CERTIFICATION).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PO_CERTIFICATION).Locked = True


            ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType
            ButtonCellType.Text = "..."
            tabStyle(Constantes.FPS_COL_PO_PO_CERTIFICATION_BUTTON).HeaderText = ""
            tabStyle(Constantes.FPS_COL_PO_PO_CERTIFICATION_BUTTON).Width = Constantes.FPS_COLWIDTH_BUTTON
            ' Unlike the quote grid, the order grid's button column follows the certification
            ' column's visibility constant.
            tabStyle(Constantes.FPS_COL_PO_PO_CERTIFICATION_BUTTON).Visible = Constantes.FPS_COL_PO_PO_CERTIFICATION_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PO_CERTIFICATION_BUTTON).CellType = ButtonCellType
            tabStyle(Constantes.FPS_COL_PO_PO_CERTIFICATION_BUTTON).Locked = False

            ' No cell type is set for the receiving store column.
            tabStyle(Constantes.FPS_COL_PO_PO_STORERECE).HeaderText = ressource.GetString("Header_ReceivingStore")
            tabStyle(Constantes.FPS_COL_PO_PO_STORERECE).Width = Constantes.FPS_COLWIDTH_THIRD
            tabStyle(Constantes.FPS_COL_PO_PO_STORERECE).Visible = Constantes.FPS_COL_PO_PO_STORERECE_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PO_STORERECE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PO_STORERECE).Champs = "DEPOTRECEPTION"
            tabStyle(Constantes.FPS_COL_PO_PO_STORERECE).Locked = True

            tabStyle(Constantes.FPS_COL_PO_PO_TIERSDEST).HeaderText = ressource.GetString("Header_EndUser")
            tabStyle(Constantes.FPS_COL_PO_PO_TIERSDEST).Width = Constantes.FPS_COLWIDTH_THIRD
            tabStyle(Constantes.FPS_COL_PO_PO_TIERSDEST).Visible = Constantes.FPS_COL_PO_PO_TIERSDEST_VISIBLE
            tabStyle(Constantes.FPS_COL_PO_PO_TIERSDEST).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            tabStyle(Constantes.FPS_COL_PO_PO_TIERSDEST).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            tabStyle(Constantes.FPS_COL_PO_PO_TIERSDEST).Champs = "DESTINATION"
            tabStyle(Constantes.FPS_COL_PO_PO_TIERSDEST).Locked = True

            ' Set up like the quote grid, with the same two-column header spans applied just
            ' below.
            InitSpread(Me.FPS_PO_Sheet1, tabStyle, 0, FarPoint.Win.Spread.OperationMode.RowMode, 18)
            FPS_PO.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating

            Me.FPS_PO_Sheet1.ColumnHeader.Cells(0, Constantes.FPS_COL_PO_PO_UNITPRICE).ColumnSpan = 2
            Me.FPS_PO_Sheet1.ColumnHeader.Cells(0, Constantes.FPS_COL_PO_PO_CERTIFICATION).ColumnSpan = 2
        End With

    End Sub
#End Region

    ''' <summary>
    ''' Applies the opening mode to the whole form. Each mode gets its own background colour
    ''' constant. Add is disabled, when visible, in Visualisation and Creation. Other modes leave
    ''' Add's Enabled state to the selection handlers. open calls it again on a reused window.
    ''' </summary>
    Private Sub InitModeOuverture()
        Select Case ModeOuverture
            Case SPM_Core.Module1.ModeOuverture.Visualisation
                ' Only Visualisation passes False to InhibeRecursifChamps; Creation and every
                ' other mode pass True.
                InhibeRecursifChamps(Me, False)
                InitBackgroundColor(Me, Constantes.K_COLOR_FORM_VIEWMODE)
                If CTXMNU_PRICELIST_ADD.Visible Then CTXMNU_PRICELIST_ADD.Enabled = False
            Case SPM_Core.Module1.ModeOuverture.Creation
                InhibeRecursifChamps(Me, True)
                InitBackgroundColor(Me, Constantes.K_COLOR_FORM_CREATIONMODE)
                If CTXMNU_PRICELIST_ADD.Visible Then CTXMNU_PRICELIST_ADD.Enabled = False
            Case Else
                InhibeRecursifChamps(Me, True)
                InitBackgroundColor(Me, Constantes.K_COLOR_FORM_MODIFICATIONMODE)
        End Select
    End Sub

    ''' <summary>
    ''' Keeps IndexLigneSpread on the same part row when the parent tab control reports NbLignes
    ''' rows at indexLigne. Only a stored index strictly greater than indexLigne moves. For example,
    ''' a stored 5 with (2, 3) becomes 8, while (5, 3) leaves it at 5. A negative count moves it up.
    ''' </summary>
    Private Sub CPOParent_IndexLigneSpreadChanged(ByVal indexLigne As Integer, ByVal NbLignes As Integer) Handles CPOParent.IndexLigneSpreadChanged
        If Me.IndexLigneSpread > indexLigne Then
            Me.IndexLigneSpread = Me.IndexLigneSpread + NbLignes
        End If
    End Sub

    ''' <summary>
    ''' Closes this window when the part it shows is the one passed in the event.
    ''' </summary>
    Private Sub CPOParent_FermerFRMPOInfos(ByVal IDPNSupprime As Integer) Handles CPOParent.FermerFRMPOInfos
        If Me.IDPN = IDPNSupprime Then Me.Close()
    End Sub

    ''' <summary>
    ''' Fetches the quote lines for IDPN with the current user's id, translates status keys, binds
    ''' the grid and marks rows that have certifications. In this class it is only called with the
    ''' default DisplayAll False.
    ''' </summary>
    Private Sub AfficheInfosRFQ(Optional ByVal DisplayAll As Boolean = False)
        Dim DsRFQ As DataSet
        Dim cpt As Integer
        Try
            DsRFQ = webPN.getFrmInfosRFQ(IDPN, "POINFOS_RFQ", Nothing, User.IDUser, DisplayAll)
            ' Status values arrive as resource keys and are replaced by their text from the
            ' current resources, but only when the status column is visible.
            If Constantes.FPS_COL_PO_RFQ_STATUS_VISIBLE Then
                For cpt = 0 To DsRFQ.Tables(0).Rows.Count - 1
                    DsRFQ.Tables(0).Rows(cpt).Item("STATUT") = ressource.GetString(DsRFQ.Tables(0).Rows(cpt).Item("STATUT"))
                Next
            End If

        Catch ex As System.Web.Services.Protocols.SoapException
            Dim FEN As New FRM_Erreur(ressource.GetString("Error_GettingRFQInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_InfosPN"), FRM_Erreur.MessageErreurIcone.Error)
            FEN.ShowDialog()
            FEN.Dispose()
            ' If the web call itself failed, DsRFQ is still Nothing and the grid stays as it was.
            ' The caller still sets TABRFQDejaActive afterwards, so selecting the tab again does
            ' not retry.
            If DsRFQ Is Nothing Then Exit Sub
        End Try

        ' An empty result sets the row count to 0 instead of binding, and the View item is enabled
        ' only when rows arrive.
        If DsRFQ.Tables(0).Rows.Count > 0 Then
            Me.FPS_RFQ_Sheet1.DataSource = DsRFQ
            If Me.CTXMNU_RFQ_VIEW.Visible Then Me.CTXMNU_RFQ_VIEW.Enabled = True
        Else
            Me.FPS_RFQ_Sheet1.RowCount = 0
        End If
        ' The certification lookup expects tables named TableRFQ and Certifications in the
        ' dataset, matched on IDLGNDEVISFOUR.
        AfficheCertifications(DataSet:=DsRFQ, View:=FPS_RFQ_Sheet1, TableName:="TableRFQ", Champ:="IDLGNDEVISFOUR", Colonne:=FPS_COL_PO_RFQ_CERTIFICATION)
        DsRFQ = Nothing
    End Sub

    ''' <summary>
    ''' Same steps as AfficheInfosRFQ for this part's purchase order lines, using TablePO and
    ''' IDLGNCMDFOUR for the certification lookup.
    ''' </summary>
    Private Sub AfficheInfosPO(Optional ByVal DisplayAll As Boolean = False)
        Dim DsPO As DataSet
        Dim cpt As Integer
        Try
            DsPO = webPN.getFrmInfosPO(IDPN, "POINFOS_PO", Nothing, User.IDUser, DisplayAll)
            ' Status translation, as for quotes, runs only when the order status column is
            ' visible.
            If Constantes.FPS_COL_PO_PO_STATUS_VISIBLE Then
                For cpt = 0 To DsPO.Tables(0).Rows.Count - 1
                    DsPO.Tables(0).Rows(cpt).Item("STATUT") = ressource.GetString(DsPO.Tables(0).Rows(cpt).Item("STATUT"))
                Next
            End If

        Catch ex As System.Web.Services.Protocols.SoapException
            Dim FEN As New FRM_Erreur(ressource.GetString("Error_GettingPOInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_InfosPN"), FRM_Erreur.MessageErreurIcone.Error)
            FEN.ShowDialog()
            FEN.Dispose()
            ' A failed call leaves the grid unchanged, and the caller still sets TABPODejaActive.
            If DsPO Is Nothing Then Exit Sub
        End Try

        If DsPO.Tables(0).Rows.Count > 0 Then
            Me.FPS_PO_Sheet1.DataSource = DsPO
            If Me.CTXMNU_PO_VIEW.Visible Then Me.CTXMNU_PO_VIEW.Enabled = True
        Else
            Me.FPS_PO_Sheet1.RowCount = 0
        End If
        AfficheCertifications(DataSet:=DsPO, View:=FPS_PO_Sheet1, TableName:="TablePO", Champ:="IDLGNCMDFOUR", Colonne:=FPS_COL_PO_PO_CERTIFICATION)
        DsPO = Nothing
    End Sub

#Region "Réactions aux modif opérées par la fenetre parent"
    ''' <summary>
    ''' Same closing rule as the tab control's event, here raised by the parent window.
    ''' </summary>
    Private Sub FenParent_FermerFRMPOInfos(ByVal IDPNSupprime As Integer) Handles FenParent.FermerFRMPOInfos
        If Me.IDPN = IDPNSupprime Then Me.Close()
    End Sub

    ''' <summary>
    ''' Same row shift as CPOParent_IndexLigneSpreadChanged, here raised by the parent window.
    ''' </summary>
    Private Sub FenParent_IndexLigneSpreadChanged(ByVal indexLigne As Integer, ByVal NbLignes As Integer) Handles FenParent.IndexLigneSpreadChanged
        If Me.IndexLigneSpread > indexLigne Then
            Me.IndexLigneSpread = Me.IndexLigneSpread + NbLignes
        End If
    End Sub

    ''' <summary>
    ''' A change of the parent's order tab closes this window without checking IDPN.
    ''' </summary>
    Private Sub FenParent_CTabPOChanged() Handles FenParent.CTabPOChanged
        Me.Close()
    End Sub

    ''' <summary>
    ''' A change of the parent's opening mode also closes this window outright.
    ''' </summary>
    Private Sub FenParent_ModeOuvertureChanged() Handles FenParent.ModeOuvertureChanged
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' For each sheet row, finds the rows of the Certifications table whose Champ value equals that
    ''' of row cpt in TableName. The cell in column Colonne then gets a certificate picture with the
    ''' labels as a note, or a plain cell with no note. Sheet row cpt must match row cpt of
    ''' TableName, so the sheet must show that table in the same order.
    ''' </summary>
    Private Sub AfficheCertifications(ByRef DataSet As DataSet, ByVal View As SheetView, ByVal TableName As String, ByVal Champ As String, ByVal Colonne As Integer)
        Dim cpt As Integer
        Dim DvCertifs As DataView
        Dim DrLigne As DataRowView()
        Dim CellType As FarPoint.Win.Spread.CellType.GeneralCellType
        Dim cpt2 As Integer
        Dim SBLibelleCertif As System.Text.StringBuilder

        For cpt = 0 To View.RowCount - 1
            ' The view sorts Certifications by Champ so that FindRows can search on that key. It
            ' is rebuilt for every row.
            DvCertifs = New DataView(DataSet.Tables("Certifications"), "", Champ, DataViewRowState.CurrentRows)
            DrLigne = DvCertifs.FindRows(DataSet.Tables(TableName).Rows(cpt)(Champ))

            ' GetUpperBound(0) is -1 for an empty result, meaning this line has no certification.
            If DrLigne.GetUpperBound(0) <> -1 Then ' Ligne trouvée
                CellType = New FarPoint.Win.Spread.CellType.GeneralCellType
                CellType.BackgroundImage = New FarPoint.Win.Picture(CType(images.GetObject("Certif"), System.Drawing.Image))
                CellType.BackgroundImage.AlignHorz = FarPoint.Win.HorizontalAlignment.Right

                ' Labels are joined with CR LF. The loop appends all but the last match. A
                ' completed For loop leaves cpt2 one past its end bound, so the append after the
                ' loop takes the final match. For example, with 3 matches the loop covers 0 and 1
                ' and cpt2 ends at 2; with 1 match the loop does not run and cpt2 is 0.
                SBLibelleCertif = New System.Text.StringBuilder
                For cpt2 = 0 To DrLigne.GetUpperBound(0) - 1
                    SBLibelleCertif.Append(DrLigne(cpt2).Item("LIBELLE"))
                    SBLibelleCertif.Append(Chr(13)).Append(Chr(10))
                Next
                SBLibelleCertif.Append(DrLigne(cpt2).Item("LIBELLE"))

                ' The picture is right-aligned in the cell, and the labels appear as the cell's
                ' note.
                View.Cells(cpt, Colonne).CellType = CellType
                View.Cells(cpt, Colonne).Note = SBLibelleCertif.ToString
            Else
                ' Rows without certifications are reset, which clears any picture or note left
                ' from an earlier load.
                View.Cells(cpt, Colonne).CellType = New FarPoint.Win.Spread.CellType.GeneralCellType
                View.Cells(cpt, Colonne).Note = Nothing
            End If

        Next

    End Sub

    ''' <summary>
    ''' Registers the three context menus with MenuExtender1 through AjouteIcones. Load calls it
    ''' after InitMenuExtender has prepared the extender.
    ''' </summary>
    Private Sub AfficheIcones()
        AjouteIcones(Me.CTXMNU_PRICELIST, MenuExtender1)
        AjouteIcones(Me.CTXMNU_PO, MenuExtender1)
        AjouteIcones(Me.CTXMNU_RFQ, MenuExtender1)
    End Sub

#Region "Gestions des droits utilisateurs"
    ''' <summary>
    ''' Sets context menu visibility from the user's rights in the CATEGORIES table of
    ''' DroitsUtilisateur. For each category it uses the first row whose LIBELLE matches; a category
    ''' with no row leaves the designer visibility in place.
    ''' </summary>
    Private Sub InitMenus()
        Dim cpt As Integer
        For cpt = 0 To SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(cpt).Item("LIBELLE") = "Category_PO" Then
                ' Add on the price grid follows the MODIFIER right of the PO category.
                Me.CTXMNU_PRICELIST_ADD.Visible = SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(cpt).Item("MODIFIER")
                Exit For
            End If
        Next
        ' The price grid's View item follows the CONSULTER right of the vendor category, but only
        ' in Creation. In other modes it keeps its designer visibility.
        If Me.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
            For cpt = 0 To SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(cpt).Item("LIBELLE") = "Category_Vendors" Then
                    Me.CTXMNU_PRICELIST_VIEW.Visible = SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(cpt).Item("CONSULTER")
                    Exit For
                End If
            Next
        End If
        ' View on the quote grid follows the CONSULTER right of the RFQ category.
        For cpt = 0 To SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(cpt).Item("LIBELLE") = "Category_RFQ" Then
                Me.CTXMNU_RFQ_VIEW.Visible = SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(cpt).Item("CONSULTER")
                Exit For
            End If
        Next
        ' View on the order grid follows the CONSULTER right of the PO category, found by a second
        ' scan of the same rows.
        For cpt = 0 To SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(cpt).Item("LIBELLE") = "Category_PO" Then
                Me.CTXMNU_PO_VIEW.Visible = SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(cpt).Item("CONSULTER")
                Exit For
            End If
        Next
    End Sub
#End Region

#Region "Affichage de la Pricelist"
    ''' <summary>
    ''' Loads price lines for the part, either for every vendor (TousFournisseurs) or for
    ''' IDFournisseur only. It then fetches their certifications by price catalogue id, binds the
    ''' first table, colours unapproved rows and fills the certification column. Load, the price tab
    ''' handler and open call it, always with DisplayAll False.
    ''' </summary>
    Private Sub AffichePricelist(Optional ByVal DisplayAll As Boolean = False)
        Dim DsPricelist As DataSet
        Dim l_liste As Collections.Generic.List(Of Integer)
        Try
            ' The all-vendor query is keyed only on IDPN; the single-vendor query also passes
            ' IDFournisseur.
            If Me.TousFournisseurs Then
                DsPricelist = webPN.getInfosVendors(IDPN, "POINFOS_PRICELIST", Nothing, User.IDUser, DisplayAll)
            Else

                DsPricelist = webVendor.getInfosPN(IDFournisseur, IDPN, "POINFOS_PRICELIST", Nothing, User.IDUser, DisplayAll)
            End If
        Catch e As System.Web.Services.Protocols.SoapException
            Dim FEN As New FRM_Erreur(ressource.GetString("Error_GettingVendorInfo"), e.Message & vbCr & e.StackTrace, ressource.GetString("Title_InfosPN"), FRM_Erreur.MessageErreurIcone.Error)
            FEN.ShowDialog()
            FEN.Dispose()
            ' A failed call leaves DsPricelist Nothing, so the grid and m_dicPurchaseCertif keep
            ' their previous contents.
            If DsPricelist Is Nothing Then Exit Sub
        End Try
        '-----------------------------------------------------------
        '--- liste des identifiants de prix catalogue
        '-----------------------------------------------------------
        l_liste = New Collections.Generic.List(Of Integer)
        ' Every row must have a non-null idprixcat, because CType from DBNull to Integer throws
        ' InvalidCastException. The whole list then goes to rs_Vendor.getCertifFromIDPrixCat in
        ' one call, and the returned dictionary replaces m_dicPurchaseCertif.
        For Each l_row As Data.DataRow In DsPricelist.Tables(0).Rows
            l_liste.Add(CType(l_row("idprixcat"), Integer))
        Next
        '-----------------------------------------------------------
        '--- certifications associées
        '-----------------------------------------------------------
        Me.m_dicPurchaseCertif = SPM_Core.Module1.rs_Vendor.getCertifFromIDPrixCat(l_liste)
        ' Only Tables(0) is bound here, whereas the quote and order grids bind the whole dataset.
        ' An empty result sets RowCount to 0.
        If DsPricelist.Tables(0).Rows.Count > 0 Then
            Me.FPS_PRICELIST_Sheet1.DataSource = DsPricelist.Tables(0)
        Else
            Me.FPS_PRICELIST_Sheet1.RowCount = 0
        End If
        ' Rows whose hidden approved value compares equal to Nothing are shown with red text.
        For idR As Integer = 0 To Me.FPS_PRICELIST_Sheet1.RowCount - 1
            If Me.FPS_PRICELIST_Sheet1.Cells(idR, m_idVendorApproved).Value = Nothing Then
                Me.FPS_PRICELIST_Sheet1.Rows(idR).ForeColor = Color.Red
            End If
        Next

        DsPricelist = Nothing
        ' Runs last, when the rows and the dictionary both come from the same new result.
        Me.afficheCertifPriceList()
    End Sub
#End Region

#Region "Déclaration des propriétés de la classe"
    ''' <summary>
    ''' Exposes the opening mode as an Integer; the setter converts the number to the ModeOuverture
    ''' enumeration. open compares and copies this value when it reuses a window.
    ''' </summary>
    Public Property Mode() As Integer
        Get
            Return CInt(Me.ModeOuverture)
        End Get
        Set(ByVal Value As Integer)
            Me.ModeOuverture = Value
        End Set
    End Property

    ''' <summary>
    ''' Row of the part in the parent grid, shifted by the IndexLigneSpreadChanged handlers and
    ''' copied onto a reused window by open.
    ''' </summary>
    Public Property IndexLigneSpread() As Integer
        Get
            Return Me.IndexPN
        End Get
        Set(ByVal Value As Integer)
            Me.IndexPN = Value
        End Set
    End Property

    ''' <summary>
    ''' Sheet index in the parent grid, copied onto a reused window by open.
    ''' </summary>
    Public Property IndexSheetView() As Integer
        Get
            Return Me.IndexSV
        End Get
        Set(ByVal Value As Integer)
            Me.IndexSV = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only setters. These values must be set before open and Load: IDPN drives the duplicate
    ''' check and every query, and the labels build the caption.
    ''' </summary>
    Public WriteOnly Property SetIDPN() As Integer
        Set(ByVal Value As Integer)
            Me.IDPN = Value
        End Set
    End Property

    ''' <summary>
    ''' Vendor for the single-vendor price query; not used by that query when TousFournisseurs is
    ''' True.
    ''' </summary>
    Public WriteOnly Property SetIDFournisseur() As Integer
        Set(ByVal Value As Integer)
            Me.IDFournisseur = Value
        End Set
    End Property

    Public WriteOnly Property SetLibellePN() As String
        Set(ByVal Value As String)
            Me.LibellePN = Value
        End Set
    End Property

    Public WriteOnly Property SetNumeroPO() As String
        Set(ByVal Value As String)
            Me.NumeroPO = Value
        End Set
    End Property

    Public WriteOnly Property SetFournisseur() As String
        Set(ByVal Value As String)
            Me.Fournisseur = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter casts to FRM_PO, so a form of another type raises InvalidCastException. Assigning
    ''' the WithEvents field also moves the FenParent_ handlers to the new parent.
    ''' </summary>
    Public Property FenetreParent() As Form
        Get
            Return Me.FenParent
        End Get
        Set(ByVal Value As Form)
            Me.FenParent = CType(Value, FRM_PO)
        End Set
    End Property

    ''' <summary>
    ''' Assigning this property attaches CPOParent's events to this window's handlers.
    ''' </summary>
    Public Property ControlePOParent() As CTabPO
        Get
            Return CPOParent
        End Get
        Set(ByVal value As CTabPO)
            CPOParent = value
        End Set
    End Property

    ''' <summary>
    ''' True selects the all-vendor price query and enables Add in Creation mode.
    ''' </summary>
    Public Property TousFournisseurs() As Boolean
        Get
            Return CatalogueTousFournisseurs
        End Get
        Set(ByVal value As Boolean)
            CatalogueTousFournisseurs = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the list from the most recent Add_PN, or Nothing if it has not run yet.
    ''' </summary>
    Public ReadOnly Property GetInfosPN() As ArrayList
        Get
            Return InfosPN
        End Get
    End Property
#End Region

End Class
