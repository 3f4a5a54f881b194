' Loads the addresses, contacts, forwarding agent, receipts and requisitions of the purchase order
' held in PO and shows them on the tab's text boxes, combos and spreadsheets. It also resets a
' single order line and closes the order once every quantity has been received. Most display
' routines share one pattern: call DebutAttente, fetch from webPO when the order has a nonzero
' IDPO or copy a caller-supplied object, write it into PO, fill the controls, then call
' FinAttente(False). Copies supplied by the caller set the Changement flags and call
' SetChangement(True), so the tab knows there are unsaved edits. Service failures open an
' FRM_Erreur dialog and the routine then shows whatever PO already holds.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports SPM.Module1
Imports FarPoint.Win.Spread
Imports TalvoVia
Imports TalvoVia.Third
Imports SPM.Constantes
Imports SPM.SPM_Traduction

Partial Public Class CTabPO
    Inherits UserControl

    ''' <summary>
    ''' Checks whether every order line is fully received and, if so, closes the order and switches
    ''' the tab to read-only. For example, a line with IDPN 5, Qte 10 and QteReceived 10 passes, but
    ''' QteReceived 7 blocks closing.
    ''' </summary>
    Private Sub checkQtys()
        ' Starts True and can only turn False, so a single failing line is enough to keep the
        ' order open; an empty Lignes array (upper bound -1) leaves it True.
        Dim _qtyOk As Boolean = True

        For i As Integer = 0 To PO.Lignes.GetUpperBound(0)
            ' A line fails if it has a part (IDPN nonzero) whose ordered and received quantities
            ' differ, or if it is selected with a zero quantity. Lines with IDPN 0 that are
            ' unselected or have a nonzero quantity are ignored.
            If (PO.Lignes(i).IDPN <> 0 And PO.Lignes(i).Qte <> PO.Lignes(i).QteReceived) Or (PO.Lignes(i).Qte = 0 And PO.Lignes(i).Selection = True) Then
                _qtyOk = False
            End If
        Next

        ' The status is only ever raised: an order already at or beyond ClôturéeSoldée is left
        ' untouched and its opening mode is not changed.
        If _qtyOk = True And PO.InfosStatut.IDStatut < TalvoVia.Statut.PO.ClôturéeSoldée Then
            PO.InfosStatut.IDStatut = TalvoVia.Statut.PO.ClôturéeSoldée
            ' InitModeOuverture must run after ModeOuverture is set so the controls are rebuilt
            ' for the read-only mode.
            ModeOuverture = SPM_Core.Module1.ModeOuverture._READONLY
            InitModeOuverture()
        End If
    End Sub

    ''' <summary>
    ''' Etat d'une ligne du PO pour gérer la sauvegarde
    ''' </summary>
    Private Sub InitLignePO(ByVal Ligne As Integer, ByRef SheetView As SheetView)
        ' Sheet row Ligne maps to PO.Lignes(Indice) through the hidden index cell, not by
        ' position, so that cell is read first and is never cleared below.
        Dim Indice As Integer = SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_INDEX).Value

        ' ChargementEnCours stays True only while the sheet cells are rewritten and is cleared
        ' before the PO line object itself is reset.
        ChargementEnCours = True

        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_CONVUOMREF).Value = "" ' On efface le contenu de la ligne
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_DIVUOM).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_IDVENDOR).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_VENDOR).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_IDCOND).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_COND).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_IDUOM).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_UOM).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_QTY).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_QTYRECEIVED).Value = ""
        ' Combo-like columns get -1 (no choice) rather than an empty string; the same -1 is
        ' mirrored on IDStockUOM and IDDepotReception in the order line below.
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_STOCKUOM).Value = -1
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_STORERECE).Value = -1
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_SELECTION).Value = False
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_MIN).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_MAX).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_UNITPRICE).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_CURRENCY).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_LEADTIME).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Value = -1
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_MOQ).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_MOV).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_MLV).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_TIERSDEST).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_REQNUMBER).Value = ""
        ' Priority goes back to 1, not empty, matching Priorite = 1 on the order line.
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_PRIORITY).Value = 1
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_COSTS).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).Value = ""
        ' The certification cell loses its note and is turned back into a plain general cell,
        ' whatever cell type it had before.
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_CERTIFICATION).Note = Nothing
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.GeneralCellType

        ' Characteristic columns form a block of FPS_COL_PO_PN_NBCHARACTERISTIC columns starting
        ' at SAVE_FPS_COL_PO_PN_CHARACTERISTIC; with 3 characteristics the columns start, start+1
        ' and start+2 are cleared. A count of zero skips the block.
        If FPS_COL_PO_PN_NBCHARACTERISTIC <> 0 Then
            For i As Integer = SAVE_FPS_COL_PO_PN_CHARACTERISTIC To SAVE_FPS_COL_PO_PN_CHARACTERISTIC + FPS_COL_PO_PN_NBCHARACTERISTIC - 1
                SheetView.Cells(Ligne, i).Text = ""
            Next
        End If

        ChargementEnCours = False

        ' The order line object is reset field by field to match the cleared cells; IDPN is not
        ' reset, so the line keeps its part.
        PO.Lignes(Indice).Selection = False
        PO.Lignes(Indice).IDFournisseur = 0
        PO.Lignes(Indice).Origine = Nothing
        PO.Lignes(Indice).IDCond = 0
        PO.Lignes(Indice).Condition = Nothing
        PO.Lignes(Indice).IDUOM = 0
        PO.Lignes(Indice).IDStockUOM = -1
        PO.Lignes(Indice).UOM = Nothing
        PO.Lignes(Indice).Qte = Nothing
        PO.Lignes(Indice).QteReceived = 0
        PO.Lignes(Indice).PrixUnitaire = Nothing
        PO.Lignes(Indice).MOQ = Nothing
        PO.Lignes(Indice).MOV = Nothing
        PO.Lignes(Indice).MLV = Nothing
        PO.Lignes(Indice).Delais = 0
        PO.Lignes(Indice).Destination = Nothing
        PO.Lignes(Indice).IDDepotReception = -1
        PO.Lignes(Indice).Priorite = 1
        PO.Lignes(Indice).IDLigneRFQ = 0
        PO.Lignes(Indice).Frais = Nothing
        PO.Lignes(Indice).Certif = Nothing
        ' Links to the RFQ line and the replenishment line are dropped as well, so the reset line
        ' no longer points to either source.
        PO.Lignes(Indice).IDLigneReappro = 0
        ' Characteristic values are cleared but the array itself is kept, so the line keeps its
        ' list of characteristic slots.
        If PO.Lignes(Indice).Caracteristiques IsNot Nothing Then
            For i As Integer = 0 To PO.Lignes(Indice).Caracteristiques.GetUpperBound(0)
                PO.Lignes(Indice).Caracteristiques(i).Valeur = Nothing
            Next
        End If

        ' The line is marked as changed and the order as modified so the save path picks up the
        ' reset.
        EtatsLignes(Indice) = Etat.Change
        ChangementPO = True
        SetChangement(True)
    End Sub

    ''' <summary>
    ''' Affiche les infos relatives aux contacts du PO à l'écran
    ''' </summary>
    Private Sub AfficheInfosContact()
        ' Shows the contacts of the order in the contact sheet; each sheet row stores its array
        ' index so it can be matched back to PO.Contact.
        DebutAttente()

        ' An order not yet saved (IDPO 0) is not queried and keeps whatever PO.Contact already
        ' holds.
        If PO.IDPO <> 0 Then
            Try
                ' On failure PO.Contact keeps its previous value and the display below still runs
                ' on it.
                PO.Contact = webPO.getInfosContact(PO.IDPO, "PO_CONTACT", User.IDUser)

            Catch ex As Exception
                Dim MonErreur As New FRM_Erreur(ressource.GetString("Error_GettingContactsList"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
                MonErreur.ShowDialog()
                MonErreur.Dispose()
            End Try
        End If

        If PO.Contact IsNot Nothing Then
            ' Setting RowCount to 0 before the real count discards the previous rows so none are
            ' left over from an earlier display.
            FPS_CONTACT_Sheet1.RowCount = 0
            FPS_CONTACT_Sheet1.RowCount = PO.Contact.GetUpperBound(0) + 1
            ' EtatsContacts is resized to the same bounds as PO.Contact and every entry starts as
            ' Inchange, keeping both arrays index-aligned.
            ReDim EtatsContacts(PO.Contact.GetUpperBound(0))
            For i As Integer = 0 To PO.Contact.GetUpperBound(0)
                EtatsContacts(i) = Etat.Inchange
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_PO_CONTACT_INDEX).Value = i
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_PO_CONTACT_LASTNAME).Value = PO.Contact(i).Nom
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_PO_CONTACT_FIRSTNAME).Value = PO.Contact(i).Prenom
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_PO_CONTACT_PHONE).Value = PO.Contact(i).Tel
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_PO_CONTACT_MOBILE).Value = PO.Contact(i).Portable
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_PO_CONTACT_FAX).Value = PO.Contact(i).Fax
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_PO_CONTACT_MAIL).Value = PO.Contact(i).Mail
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_PO_CONTACT_FUNCTION).Value = PO.Contact(i).Fonction
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_PO_CONTACT_DEPARTMENT).Value = PO.Contact(i).Departement
                FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_PO_CONTACT_DEFAULT).Value = PO.Contact(i).Defaut
                ' The site cell is filled only for contacts tied to a site; a site with an empty
                ' name shows the translated main-site label, so IDSite 3 with NomSite "" displays
                ' ressource "Various_MainSite".
                If PO.Contact(i).IDSite <> 0 Then
                    If PO.Contact(i).NomSite = "" Then
                        FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_PO_CONTACT_SITE).Value = ressource.GetString("Various_MainSite")
                    Else
                        FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_PO_CONTACT_SITE).Value = PO.Contact(i).NomSite
                    End If
                End If
            Next
        Else
            FPS_CONTACT_Sheet1.RowCount = 0
        End If

        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Shows one address of the order: "F" fills the invoicing controls from PO.CoordFact and "L"
    ''' fills the delivery controls from PO.CoordLiv. Any other character only toggles the wait
    ''' state. Without Coord the address is reloaded from the service; with Coord it is copied in
    ''' and flagged as a change.
    ''' </summary>
    Private Sub AfficheInfosCoord(ByVal TypeCoord As Char, Optional ByVal Coord As CCoordonnees = Nothing)
        DebutAttente()

        Select Case TypeCoord
            Case "F"c
                If Coord Is Nothing Then
                    If PO.IDPO <> 0 Then
                        Try
                            PO.CoordFact = webPO.getInfosCoord("F"c, PO.IDPO)
                        Catch ex As Exception
                            Dim MonErreur As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
                            MonErreur.ShowDialog()
                            MonErreur.Dispose()
                        End Try
                    End If
                Else
                    ' The address is copied field by field into a new CCoordonnees, so
                    ' PO.CoordFact does not share the caller's object.
                    PO.CoordFact = New CCoordonnees
                    PO.CoordFact.IDCoord = Coord.IDCoord
                    PO.CoordFact.NomSite = Coord.NomSite
                    PO.CoordFact.Adresse1 = Coord.Adresse1
                    PO.CoordFact.Adresse2 = Coord.Adresse2
                    PO.CoordFact.Adresse3 = Coord.Adresse3
                    PO.CoordFact.ZC = Coord.ZC
                    PO.CoordFact.Ville = Coord.Ville
                    PO.CoordFact.Etat = Coord.Etat
                    PO.CoordFact.IDPays = Coord.IDPays
                    PO.CoordFact.Tel = Coord.Tel
                    PO.CoordFact.Fax = Coord.Fax
                    PO.CoordFact.Mail = Coord.Mail

                    ' This only clears the local ByVal parameter; the caller's reference is
                    ' unaffected.
                    Coord = Nothing

                    ' ChangementCoordFact tells the save path which address to write, in addition
                    ' to the general order change flag.
                    ChangementCoordFact = True
                    ChangementPO = True
                    SetChangement(True)
                End If

                If PO.CoordFact IsNot Nothing Then
                    TBX_INVOICING_SITE.Text = PO.CoordFact.NomSite
                    TBX_INVOICING_ADDRESS_1.Text = PO.CoordFact.Adresse1
                    TBX_INVOICING_ADDRESS_2.Text = PO.CoordFact.Adresse2
                    TBX_INVOICING_ADDRESS_3.Text = PO.CoordFact.Adresse3
                    TBX_INVOICING_ZC.Text = PO.CoordFact.ZC
                    TBX_INVOICING_CITY.Text = PO.CoordFact.Ville
                    TBX_INVOICING_STATE.Text = PO.CoordFact.Etat
                    TBX_INVOICING_PHONE.Text = PO.CoordFact.Tel
                    TBX_INVOICING_FAX.Text = PO.CoordFact.Fax
                    TBX_INVOICING_MAIL.Text = PO.CoordFact.Mail
                    ' The country combo is searched by selecting each item in turn and comparing
                    ' SelectedValue with IDPays; if no item matches, the loop ends with the last
                    ' item selected. IDPays 0 leaves the current selection.
                    If PO.CoordFact.IDPays <> 0 Then
                        For Each NewItem As Object In CBX_INVOICING_COUNTRY.Items
                            CBX_INVOICING_COUNTRY.SelectedItem = NewItem
                            If CBX_INVOICING_COUNTRY.SelectedValue = PO.CoordFact.IDPays Then Exit For
                        Next
                    End If
                Else
                    TBX_INVOICING_SITE.Text = ""
                    TBX_INVOICING_ADDRESS_1.Text = ""
                    TBX_INVOICING_ADDRESS_2.Text = ""
                    TBX_INVOICING_ADDRESS_3.Text = ""
                    TBX_INVOICING_ZC.Text = ""
                    TBX_INVOICING_CITY.Text = ""
                    TBX_INVOICING_STATE.Text = ""
                    TBX_INVOICING_PHONE.Text = ""
                    TBX_INVOICING_FAX.Text = ""
                    TBX_INVOICING_MAIL.Text = ""
                    ' With no invoicing address every field is emptied and the country combo goes
                    ' back to its first entry.
                    CBX_INVOICING_COUNTRY.SelectedIndex = 0
                End If
            Case "L"c
                If Coord Is Nothing Then
                    If PO.IDPO <> 0 Then
                        Try
                            ' Same flow as the invoicing case, applied to the delivery address and
                            ' its own change flag ChangementCoordLiv.
                            PO.CoordLiv = webPO.getInfosCoord("L"c, PO.IDPO)
                        Catch ex As Exception
                            Dim MonErreur As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
                            MonErreur.ShowDialog()
                            MonErreur.Dispose()
                        End Try
                    End If
                Else
                    PO.CoordLiv = New CCoordonnees
                    PO.CoordLiv.IDCoord = Coord.IDCoord
                    PO.CoordLiv.NomSite = Coord.NomSite
                    PO.CoordLiv.Adresse1 = Coord.Adresse1
                    PO.CoordLiv.Adresse2 = Coord.Adresse2
                    PO.CoordLiv.Adresse3 = Coord.Adresse3
                    PO.CoordLiv.ZC = Coord.ZC
                    PO.CoordLiv.Ville = Coord.Ville
                    PO.CoordLiv.Etat = Coord.Etat
                    PO.CoordLiv.IDPays = Coord.IDPays
                    PO.CoordLiv.Tel = Coord.Tel
                    PO.CoordLiv.Fax = Coord.Fax
                    PO.CoordLiv.Mail = Coord.Mail

                    Coord = Nothing

                    ChangementCoordLiv = True
                    ChangementPO = True
                    SetChangement(True)
                End If

                If PO.CoordLiv IsNot Nothing Then
                    TBX_DELIVERY_SITE.Text = PO.CoordLiv.NomSite
                    TBX_DELIVERY_ADDRESS_1.Text = PO.CoordLiv.Adresse1
                    TBX_DELIVERY_ADDRESS_2.Text = PO.CoordLiv.Adresse2
                    TBX_DELIVERY_ADDRESS_3.Text = PO.CoordLiv.Adresse3
                    TBX_DELIVERY_ZC.Text = PO.CoordLiv.ZC
                    TBX_DELIVERY_CITY.Text = PO.CoordLiv.Ville
                    TBX_DELIVERY_STATE.Text = PO.CoordLiv.Etat
                    TBX_DELIVERY_PHONE.Text = PO.CoordLiv.Tel
                    TBX_DELIVERY_FAX.Text = PO.CoordLiv.Fax
                    TBX_DELIVERY_MAIL.Text = PO.CoordLiv.Mail
                    If PO.CoordLiv.IDPays <> 0 Then
                        For Each NewItem As Object In CBX_DELIVERY_COUNTRY.Items
                            CBX_DELIVERY_COUNTRY.SelectedItem = NewItem
                            If CBX_DELIVERY_COUNTRY.SelectedValue = PO.CoordLiv.IDPays Then Exit For
                        Next
                    End If
                Else
                    TBX_DELIVERY_SITE.Text = ""
                    TBX_DELIVERY_ADDRESS_1.Text = ""
                    TBX_DELIVERY_ADDRESS_2.Text = ""
                    TBX_DELIVERY_ADDRESS_3.Text = ""
                    TBX_DELIVERY_ZC.Text = ""
                    TBX_DELIVERY_CITY.Text = ""
                    TBX_DELIVERY_STATE.Text = ""
                    TBX_DELIVERY_PHONE.Text = ""
                    TBX_DELIVERY_FAX.Text = ""
                    TBX_DELIVERY_MAIL.Text = ""
                    CBX_DELIVERY_COUNTRY.SelectedIndex = 0
                End If
        End Select

        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Shows the forwarding agent of the order. Without an argument it reloads PO.Transitaire from
    ''' the service. With one it deep-copies the agent, its address and its accounts into PO and
    ''' flags the change.
    ''' </summary>
    Private Sub AfficheInfosTransitaire(Optional ByVal Transitaire As CForwardAgent.SForwardingAgent = Nothing)

        DebutAttente()

        If Transitaire Is Nothing Then
            If PO.IDPO <> 0 Then
                Try
                    PO.Transitaire = webPO.getInfosTransitaire(PO.IDPO)
                Catch ex As Exception
                    Dim MonErreur As New FRM_Erreur(ressource.GetString("Error_GettingForwardAgentInfo"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_ForwardAgent"), FRM_Erreur.MessageErreurIcone.Error)
                    MonErreur.ShowDialog()
                    MonErreur.Dispose()
                End Try
            End If
        Else
            ' Address and accounts are rebuilt as new objects, so later edits on PO.Transitaire do
            ' not touch the caller's data.
            PO.Transitaire = New CForwardAgent.SForwardingAgent
            PO.Transitaire.IDTransitaire = Transitaire.IDTransitaire
            PO.Transitaire.IDCompte = Transitaire.IDCompte

            If Transitaire.Coord IsNot Nothing Then
                PO.Transitaire.Coord = New CCoordonnees
                PO.Transitaire.Coord.IDCoord = Transitaire.Coord.IDCoord
                PO.Transitaire.Coord.NomSite = Transitaire.Coord.NomSite
                PO.Transitaire.Coord.Adresse1 = Transitaire.Coord.Adresse1
                PO.Transitaire.Coord.Adresse2 = Transitaire.Coord.Adresse2
                PO.Transitaire.Coord.Adresse3 = Transitaire.Coord.Adresse3
                PO.Transitaire.Coord.ZC = Transitaire.Coord.ZC
                PO.Transitaire.Coord.Ville = Transitaire.Coord.Ville
                PO.Transitaire.Coord.Etat = Transitaire.Coord.Etat
                PO.Transitaire.Coord.IDPays = Transitaire.Coord.IDPays
                PO.Transitaire.Coord.Tel = Transitaire.Coord.Tel
                PO.Transitaire.Coord.Fax = Transitaire.Coord.Fax
                PO.Transitaire.Coord.Mail = Transitaire.Coord.Mail

            End If

            ' Comptes is resized to the source bounds and each account is copied with only its ID
            ' and label.
            If Transitaire.Comptes IsNot Nothing Then
                ReDim PO.Transitaire.Comptes(Transitaire.Comptes.GetUpperBound(0))
                For i As Integer = 0 To Transitaire.Comptes.GetUpperBound(0)
                    PO.Transitaire.Comptes(i) = New CThird.SCompte
                    PO.Transitaire.Comptes(i).IDCompte = Transitaire.Comptes(i).IDCompte
                    PO.Transitaire.Comptes(i).Libelle = Transitaire.Comptes(i).Libelle
                Next
            End If

            Transitaire = Nothing

            ' Sets ChangementTransitaire and the global change flag, but not ChangementPO.
            ChangementTransitaire = True
            SetChangement(True)
        End If

        If PO.Transitaire IsNot Nothing Then
            ' A positive IDTransitaire is searched in the agent combo item by item; zero or
            ' negative clears the selection with index -1.
            If PO.Transitaire.IDTransitaire > 0 Then
                For Each newItem As Object In CBX_FORWARDING_AGENT_NAME.Items
                    CBX_FORWARDING_AGENT_NAME.SelectedItem = newItem

                    If CBX_FORWARDING_AGENT_NAME.SelectedValue = PO.Transitaire.IDTransitaire Then
                        Exit For
                    End If
                Next
            Else
                CBX_FORWARDING_AGENT_NAME.SelectedIndex = -1
            End If

            AfficheInfosCoordTransitaire()

            ' Account combo items are added in the same order as Comptes, so item i matches
            ' Comptes(i). The account whose IDCompte equals the agent's IDCompte is selected; if
            ' several match the last one wins, and if none match the combo stays unselected after
            ' Clear.
            CBX_FORWARDING_AGENT_ACCOUNT.Items.Clear()
            If PO.Transitaire.Comptes IsNot Nothing Then
                For i As Integer = 0 To PO.Transitaire.Comptes.GetUpperBound(0)
                    CBX_FORWARDING_AGENT_ACCOUNT.Items.Add(PO.Transitaire.Comptes(i).Libelle)
                    If PO.Transitaire.Comptes(i).IDCompte = PO.Transitaire.IDCompte Then
                        CBX_FORWARDING_AGENT_ACCOUNT.SelectedIndex = i
                    End If
                Next
            End If
        Else
            ' With no agent the address boxes are emptied; the country combo is reset here because
            ' AfficheInfosCoordTransitaire does not touch it when clearing.
            AfficheInfosCoordTransitaire()
            CBX_FORWARDING_AGENT_COUNTRY.SelectedIndex = 0
            CBX_FORWARDING_AGENT_ACCOUNT.Items.Clear()
        End If

        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Writes the forwarding agent address into its text boxes, or empties them when there is no
    ''' agent or no address. It does not call DebutAttente or FinAttente, so callers bracket it
    ''' themselves.
    ''' </summary>
    Private Sub AfficheInfosCoordTransitaire()

        If PO.Transitaire IsNot Nothing AndAlso PO.Transitaire.Coord IsNot Nothing Then
            TBX_FORWARDING_AGENT_SITE.Text = PO.Transitaire.Coord.NomSite
            TBX_FORWARDING_AGENT_ADDRESS_1.Text = PO.Transitaire.Coord.Adresse1
            TBX_FORWARDING_AGENT_ADDRESS_2.Text = PO.Transitaire.Coord.Adresse2
            TBX_FORWARDING_AGENT_ADDRESS_3.Text = PO.Transitaire.Coord.Adresse3
            TBX_FORWARDING_AGENT_ZC.Text = PO.Transitaire.Coord.ZC
            TBX_FORWARDING_AGENT_CITY.Text = PO.Transitaire.Coord.Ville
            TBX_FORWARDING_AGENT_STATE.Text = PO.Transitaire.Coord.Etat
            TBX_FORWARDING_AGENT_PHONE.Text = PO.Transitaire.Coord.Tel
            TBX_FORWARDING_AGENT_FAX.Text = PO.Transitaire.Coord.Fax
            TBX_FORWARDING_AGENT_MAIL.Text = PO.Transitaire.Coord.Mail
            ' The country combo is searched the same way as the other addresses; if no item
            ' matches, the last item stays selected.
            If PO.Transitaire.Coord.IDPays <> 0 Then
                For Each NewItem As Object In CBX_FORWARDING_AGENT_COUNTRY.Items
                    CBX_FORWARDING_AGENT_COUNTRY.SelectedItem = NewItem
                    If CBX_FORWARDING_AGENT_COUNTRY.SelectedValue = PO.Transitaire.Coord.IDPays Then Exit For
                Next
            End If
        Else
            TBX_FORWARDING_AGENT_SITE.Text = ""
            TBX_FORWARDING_AGENT_ADDRESS_1.Text = ""
            TBX_FORWARDING_AGENT_ADDRESS_2.Text = ""
            TBX_FORWARDING_AGENT_ADDRESS_3.Text = ""
            TBX_FORWARDING_AGENT_ZC.Text = ""
            TBX_FORWARDING_AGENT_CITY.Text = ""
            TBX_FORWARDING_AGENT_STATE.Text = ""
            TBX_FORWARDING_AGENT_PHONE.Text = ""
            TBX_FORWARDING_AGENT_FAX.Text = ""
            TBX_FORWARDING_AGENT_MAIL.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Affiche la liste des réceptions
    ''' </summary>
    Private Sub AfficheReceptions()
        ' Under Option Strict Off a nonzero IDPO converts to True, so only saved orders are
        ' queried; unlike the other display routines there is no wait bracket here.
        If PO.IDPO Then
            Try
                Dim DS_Reception As DataSet = webPO.getInfosReceptions(PO.IDPO, "PO_RECEIPT", User.IDUser)
                ' The first table of the returned DataSet becomes the receipt sheet's data source
                ' directly.
                FPS_PO_RECEIPT_Sheet1.DataSource = DS_Reception.Tables(0)

            Catch ex As Exception
                Dim MonErreur As New FRM_Erreur(ressource.GetString("Error_GettingReceiptsList"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
                MonErreur.ShowDialog()
                MonErreur.Dispose()

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Affiche la liste des réquisitions du PO passé
    ''' </summary>
    Private Sub AfficheRequisition()
        ' Same pattern as AfficheReceptions, with the requisition list of the order.
        If PO.IDPO Then
            Try
                Dim DS_Requisition As DataSet = webPO.getInfosRequisitions(PO.IDPO, "PO_REQUISITION", User.IDUser)
                FPS_PO_REQUISITION_Sheet1.DataSource = DS_Requisition.Tables(0)
                ' When the status column is shown, each STATUT value is used as a resource key and
                ' replaced by its translated text. This is done in the table already assigned as
                ' the sheet's data source, after binding.
                If FPS_COL_PO_REQUISITION_STATUS_VISIBLE Then
                    For i As Integer = 0 To DS_Requisition.Tables(0).Rows.Count - 1
                        DS_Requisition.Tables(0).Rows(i).Item("STATUT") = ressource.GetString(DS_Requisition.Tables(0).Rows(i).Item("STATUT"))
                    Next
                End If
            Catch ex As Exception
                Dim MonErreur As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionsList"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
                MonErreur.ShowDialog()
                MonErreur.Dispose()
            End Try
        End If
    End Sub

End Class
