' Keeps the per-supplier purchase order tabs in step with a choice made on a row of the
' FPS_PO_Sheet1 spread. UpdateOnglet looks for a tab whose Tag holds the supplier ID of the chosen
' general PO line. When there is none, it builds a CTabPO tab and a new CPO, fills the CPO with
' default contact, address and forwarding agent data from the web services, and takes the PO's
' lines from the spread block around the row. When the tab exists, it finds the CPO through
' GetIndexPO and either fills an empty line in place or inserts a new line and renumbers Rang and
' RangParent. Line content comes from AjouteInfosLignePO; when no suitable line exists,
' AjouteLignesInterchange is called and the line at the index it returns is filled.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports TalvoVia
Imports TalvoVia.Third
Partial Public Class CTabGlobalPO
    Inherits System.Windows.Forms.UserControl

#Region "Méthodes privées"

    ''' <summary>
    ''' Reflects the spread row indexLigneSpread, which belongs to general PO line
    ''' indexLigneGeneralPO, into the supplier's PO. The first branch creates the tab, the CPO and
    ''' all its lines in one pass. The second branch edits the CPO already held in PO. It may exit
    ''' early, without changes, when AjouteLignesInterchange returns -1.
    ''' </summary>
    Private Sub UpdateOnglet(ByVal indexLigneGeneralPO As Integer, ByVal indexLigneSpread As Integer)

        Dim indexTabPO As Integer
        Dim indexPO As Integer
        Dim PODejaActive As Boolean
        ' Starts at 0 by default, so any matching child with a positive Rang can become the best
        ' candidate.
        Dim lastRangPO As Integer
        Dim TabPOTemp As CTabPO
        Dim POTemp As CPO
        Dim dateTemp As Date
        Dim i As Integer
        Dim l As Integer
        Dim ContactTemp As TalvoVia.Third.CContact
        Dim CoordonneesTemp As TalvoVia.Third.CCoordonnees
        Dim ForwardAgentTemp As TalvoVia.Third.CForwardAgent.SForwardingAgent
        Dim LignePOTemp As CLignePO
        Dim lastRangChild As Integer
        Dim lastRangGeneral As Integer
        Dim listeIDPN As ArrayList
        Dim rangGeneralPO As Integer
        Dim indexLigne As Integer
        Dim indexLigneIDPN As Integer
        Dim indexLigneTrouvee As Integer
        Dim indexLigneGeneral As Integer
        Dim IDPNLigneGeneralPO As Integer
        ' Despite its name, this ends up holding the last row of an interchange run whose vendor
        ' is this PO's supplier, or -1 when none matches.
        Dim firstLignePOIDFournisseur As Integer
        Dim lastLignePOIDFournisseur As Integer
        Dim rang As Integer
        Dim j As Integer

        ' The search starts at index 1, so the first tab page is never matched to a supplier, even
        ' when it is the only page.
        If TAB_PO.TabPages.Count > 1 Then
            For indexTabPO = 1 To TAB_PO.TabPages.Count - 1
                ' Tag is compared loosely with the supplier ID; the first tab found wins and its
                ' CTabPO is assumed to be the page's first control.
                If TAB_PO.TabPages(indexTabPO).Tag = GeneralPO.Lignes(indexLigneGeneralPO).IDFournisseur Then
                    TabPOTemp = TAB_PO.TabPages(indexTabPO).Controls(0)
                    PODejaActive = True
                    Exit For
                End If
            Next
        End If

        If PODejaActive = False Then

            ' The new page is titled with the line's Origine and tagged with its supplier ID,
            ' which is what the lookup above and GetIndexPO later match on.
            TAB_PO.TabPages.Add(New TabPage(GeneralPO.Lignes(indexLigneGeneralPO).Origine))
            indexTabPO = TAB_PO.TabPages.Count - 1
            TAB_PO.TabPages(indexTabPO).Tag = GeneralPO.Lignes(indexLigneGeneralPO).IDFournisseur

            TabPOTemp = New CTabPO
            TabPOTemp.Dock = DockStyle.Fill
            TabPOTemp.Mode = ModeOuverture
            TabPOTemp.FenetreParent = Me.ParentForm
            ' The tab's edit events are routed back to this control's handlers, so changes made
            ' inside the tab reach the global view.
            AddHandler TabPOTemp.CellChanged, AddressOf TabPage_CellChanged
            AddHandler TabPOTemp.FraisChanged, AddressOf TabPage_FraisChanged
            AddHandler TabPOTemp.CertificationsChanged, AddressOf TabPage_CertificationsChanged
            AddHandler TabPOTemp.Edit, AddressOf TabPage_Edit
            TAB_PO.TabPages(indexTabPO).Controls.Add(TabPOTemp)
            ' Grows TABPODejaActive by one slot for the new tab; GetUpperBound requires the array
            ' to be dimensioned already, or this throws.
            ReDim Preserve TABPODejaActive(TABPODejaActive.GetUpperBound(0) + 1)

            POTemp = New CPO

            ' One timestamp is taken, so DateCmd and DateAccRece hold the same text value.
            dateTemp = Date.Now
            POTemp.DateCmd = dateTemp.ToString()
            POTemp.DateACloturerAvant = Nothing
            POTemp.DateEcheance = Nothing
            POTemp.DateLimite = Nothing
            POTemp.DateAccRece = dateTemp.ToString()


            POTemp.Operateur = User.Prenom & " " & User.Nom

            POTemp.Fournisseur = GeneralPO.Lignes(indexLigneGeneralPO).Origine
            POTemp.IDFournisseur = GeneralPO.Lignes(indexLigneGeneralPO).IDFournisseur
            POTemp.IDSite = CBX_SITE.SelectedValue
            ' Each of the four lookups below has its own Try, so a failure shows an error dialog
            ' and the PO is still created without that part.
            Try
                ContactTemp = webContact.getDefautInfos(GeneralPO.Lignes(indexLigneGeneralPO).IDFournisseur)
                If Not ContactTemp Is Nothing Then
                    ' The default contact is copied field by field into a new one-element Contact
                    ' array, so the PO holds its own CContact instance and not the one returned by
                    ' the service.
                    ReDim POTemp.Contact(0)

                    POTemp.Contact(0) = New TalvoVia.Third.CContact

                    POTemp.Contact(0).Adresse1 = ContactTemp.Adresse1
                    POTemp.Contact(0).Adresse2 = ContactTemp.Adresse2
                    POTemp.Contact(0).Adresse3 = ContactTemp.Adresse3
                    POTemp.Contact(0).Defaut = ContactTemp.Defaut
                    POTemp.Contact(0).Departement = ContactTemp.Departement
                    POTemp.Contact(0).Fax = ContactTemp.Fax
                    POTemp.Contact(0).Fonction = ContactTemp.Fonction
                    POTemp.Contact(0).IDContact = ContactTemp.IDContact
                    POTemp.Contact(0).IDDepartement = ContactTemp.IDDepartement
                    POTemp.Contact(0).IDPays = ContactTemp.IDPays
                    POTemp.Contact(0).IDSite = ContactTemp.IDSite
                    POTemp.Contact(0).IDTiers = ContactTemp.IDTiers
                    POTemp.Contact(0).Mail = ContactTemp.Mail
                    POTemp.Contact(0).Nom = ContactTemp.Nom
                    POTemp.Contact(0).NomSite = ContactTemp.NomSite
                    POTemp.Contact(0).Note = ContactTemp.Note
                    POTemp.Contact(0).Portable = ContactTemp.Portable
                    POTemp.Contact(0).Prenom = ContactTemp.Prenom
                    POTemp.Contact(0).SITA = ContactTemp.SITA
                    POTemp.Contact(0).Tel = ContactTemp.Tel
                    POTemp.Contact(0).Ville = ContactTemp.Ville
                    POTemp.Contact(0).ZC = ContactTemp.ZC
                    ContactTemp = Nothing
                End If
            Catch ex As Exception
                Dim errBox As New FRM_Erreur(ressource.GetString("Error_GettingContactInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
                errBox.ShowDialog()
                errBox.Dispose()
            End Try

            Try
                ' The same lookup is called with "L" to fill CoordLiv and with "F" to fill
                ' CoordFact, both for the site chosen in CBX_SITE.
                CoordonneesTemp = webCoord.getDefautInfos(POTemp.IDSite, "L"c)
                If Not CoordonneesTemp Is Nothing Then
                    ' A blank site name is replaced by the localized main-site label before
                    ' copying, so the PO never shows an empty site name for this address.
                    If CoordonneesTemp.NomSite = "" Then CoordonneesTemp.NomSite = ressource.GetString("Various_MainSite")
                    POTemp.CoordLiv = New TalvoVia.Third.CCoordonnees

                    POTemp.CoordLiv.Adresse1 = CoordonneesTemp.Adresse1
                    POTemp.CoordLiv.Adresse2 = CoordonneesTemp.Adresse2
                    POTemp.CoordLiv.Adresse3 = CoordonneesTemp.Adresse3
                    POTemp.CoordLiv.Defaut = CoordonneesTemp.Defaut
                    POTemp.CoordLiv.Fax = CoordonneesTemp.Fax
                    POTemp.CoordLiv.IDCoord = CoordonneesTemp.IDCoord
                    POTemp.CoordLiv.IDDevise = CoordonneesTemp.IDDevise
                    POTemp.CoordLiv.IDPays = CoordonneesTemp.IDPays
                    POTemp.CoordLiv.IDTiers = CoordonneesTemp.IDTiers
                    POTemp.CoordLiv.IDTVA = CoordonneesTemp.IDTVA
                    POTemp.CoordLiv.Mail = CoordonneesTemp.Mail
                    POTemp.CoordLiv.NomSite = CoordonneesTemp.NomSite
                    POTemp.CoordLiv.Tel = CoordonneesTemp.Tel
                    POTemp.CoordLiv.Type = CoordonneesTemp.Type
                    POTemp.CoordLiv.Ville = CoordonneesTemp.Ville
                    POTemp.CoordLiv.ZC = CoordonneesTemp.ZC
                    CoordonneesTemp = Nothing
                End If
            Catch ex As Exception
                Dim errBox As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
                errBox.ShowDialog()
                errBox.Dispose()
            End Try

            Try
                CoordonneesTemp = webCoord.getDefautInfos(POTemp.IDSite, "F"c)
                If Not CoordonneesTemp Is Nothing Then
                    If CoordonneesTemp.NomSite = "" Then CoordonneesTemp.NomSite = ressource.GetString("Various_MainSite")
                    POTemp.CoordFact = New TalvoVia.Third.CCoordonnees

                    POTemp.CoordFact.Adresse1 = CoordonneesTemp.Adresse1
                    POTemp.CoordFact.Adresse2 = CoordonneesTemp.Adresse2
                    POTemp.CoordFact.Adresse3 = CoordonneesTemp.Adresse3
                    POTemp.CoordFact.Defaut = CoordonneesTemp.Defaut
                    POTemp.CoordFact.Fax = CoordonneesTemp.Fax
                    POTemp.CoordFact.IDCoord = CoordonneesTemp.IDCoord
                    POTemp.CoordFact.IDDevise = CoordonneesTemp.IDDevise
                    POTemp.CoordFact.IDPays = CoordonneesTemp.IDPays
                    POTemp.CoordFact.IDTiers = CoordonneesTemp.IDTiers
                    POTemp.CoordFact.IDTVA = CoordonneesTemp.IDTVA
                    POTemp.CoordFact.Mail = CoordonneesTemp.Mail
                    POTemp.CoordFact.NomSite = CoordonneesTemp.NomSite
                    POTemp.CoordFact.Tel = CoordonneesTemp.Tel
                    POTemp.CoordFact.Type = CoordonneesTemp.Type
                    POTemp.CoordFact.Ville = CoordonneesTemp.Ville
                    POTemp.CoordFact.ZC = CoordonneesTemp.ZC
                    CoordonneesTemp = Nothing
                End If
            Catch ex As Exception
                Dim errBox As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
                errBox.ShowDialog()
                errBox.Dispose()
            End Try

            Try

                ' The forwarding agent's Coord and Comptes are copied only when present; Comptes
                ' is rebuilt with the same upper bound and one SCompte per source entry.
                ForwardAgentTemp = webForwardAgent.getDefautInfos(POTemp.IDSite)
                If Not ForwardAgentTemp Is Nothing Then

                    POTemp.Transitaire = New TalvoVia.Third.CForwardAgent.SForwardingAgent
                    POTemp.Transitaire.IDTransitaire = ForwardAgentTemp.IDTransitaire
                    POTemp.Transitaire.IDCompte = ForwardAgentTemp.IDCompte
                    If Not ForwardAgentTemp.Coord Is Nothing Then
                        POTemp.Transitaire.Coord = New TalvoVia.Third.CCoordonnees
                        POTemp.Transitaire.Coord.Adresse1 = ForwardAgentTemp.Coord.Adresse1
                        POTemp.Transitaire.Coord.Adresse2 = ForwardAgentTemp.Coord.Adresse2
                        POTemp.Transitaire.Coord.Adresse3 = ForwardAgentTemp.Coord.Adresse3
                        POTemp.Transitaire.Coord.Defaut = ForwardAgentTemp.Coord.Defaut
                        POTemp.Transitaire.Coord.Fax = ForwardAgentTemp.Coord.Fax
                        POTemp.Transitaire.Coord.IDCoord = ForwardAgentTemp.Coord.IDCoord
                        POTemp.Transitaire.Coord.IDDevise = ForwardAgentTemp.Coord.IDDevise
                        POTemp.Transitaire.Coord.IDPays = ForwardAgentTemp.Coord.IDPays
                        POTemp.Transitaire.Coord.IDTiers = ForwardAgentTemp.Coord.IDTiers
                        POTemp.Transitaire.Coord.IDTVA = ForwardAgentTemp.Coord.IDTVA
                        POTemp.Transitaire.Coord.Mail = ForwardAgentTemp.Coord.Mail
                        POTemp.Transitaire.Coord.NomSite = ForwardAgentTemp.Coord.NomSite
                        POTemp.Transitaire.Coord.Tel = ForwardAgentTemp.Coord.Tel
                        POTemp.Transitaire.Coord.Type = ForwardAgentTemp.Coord.Type
                        POTemp.Transitaire.Coord.Ville = ForwardAgentTemp.Coord.Ville
                        POTemp.Transitaire.Coord.ZC = ForwardAgentTemp.Coord.ZC
                    End If
                    If Not ForwardAgentTemp.Comptes Is Nothing Then
                        ReDim POTemp.Transitaire.Comptes(ForwardAgentTemp.Comptes.GetUpperBound(0))
                        For i = 0 To ForwardAgentTemp.Comptes.GetUpperBound(0)
                            POTemp.Transitaire.Comptes(i) = New TalvoVia.Third.CThird.SCompte
                            POTemp.Transitaire.Comptes(i).IDCompte = ForwardAgentTemp.Comptes(i).IDCompte
                            POTemp.Transitaire.Comptes(i).Libelle = ForwardAgentTemp.Comptes(i).Libelle
                        Next
                    End If
                    ForwardAgentTemp = Nothing
                End If
            Catch ex As Exception
                Dim errBox As New FRM_Erreur(ressource.GetString("Error_GettingForwardAgentInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_ForwardAgent"), FRM_Erreur.MessageErreurIcone.Error)
                errBox.ShowDialog()
                errBox.Dispose()
            End Try

            ' Line ranks in a new PO are numbered from 1; listeIDPN collects the IDPN of each
            ' child line added, so a repeated group row can be skipped.
            rangGeneralPO = 1
            listeIDPN = New ArrayList
            LignePOTemp = New CLignePO


            ' The new CPO is appended to the shared PO array, and indexPO is its slot (0 when the
            ' array is still Nothing).
            If PO Is Nothing Then
                indexPO = 0
            Else
                indexPO = PO.GetUpperBound(0) + 1
            End If
            ReDim Preserve PO(indexPO)

            PO(indexPO) = POTemp

            ' Walks up from the chosen row past interchange and split rows to the row they hang
            ' from; a row above that is neither must exist, or the index goes below zero.
            i = indexLigneSpread

            Do While LigneInterchange(i, FPS_PO_Sheet1) Or LigneSplit(i, FPS_PO_Sheet1)
                i = i - 1
            Loop

            ' For a group row, the PO's first line comes from the split rows below it. Only the
            ' split row that is the chosen row is added with the True flag.
            If LigneGroupe(i, FPS_PO_Sheet1) Then
                indexLigne = i + 1


                Do While LigneSplit(indexLigne, FPS_PO_Sheet1)
                    If indexLigne = indexLigneSpread Then
                        AjouteInfosLignePO(LignePOTemp, CInt(FPS_PO_Sheet1.Cells(indexLigne, SAVE_FPS_COL_PO_PN_INDEX).Value), True)

                    End If

                    ' Stops on the last spread row, so indexLigne is left either on the first
                    ' non-split row or on the last row.
                    If indexLigne <> FPS_PO_Sheet1.RowCount - 1 Then indexLigne += 1 Else Exit Do

                Loop

                ' IDCond still 0 means no split row matched the chosen row. The line is then
                ' filled with the False flag from the last split row (indexLigne - 1), or from
                ' indexLigne itself when the scan stopped on the last row.
                If LignePOTemp.IDCond = 0 Then
                    If indexLigne <> FPS_PO_Sheet1.RowCount - 1 Then
                        AjouteInfosLignePO(LignePOTemp, CInt(FPS_PO_Sheet1.Cells(indexLigne - 1, SAVE_FPS_COL_PO_PN_INDEX).Value), False)
                    Else
                        AjouteInfosLignePO(LignePOTemp, CInt(FPS_PO_Sheet1.Cells(indexLigne, SAVE_FPS_COL_PO_PN_INDEX).Value), False)
                    End If


                End If

                ' Leaves i on the group's last split row, so the child scan below starts right
                ' after the group.
                If indexLigne = FPS_PO_Sheet1.RowCount - 1 And LigneSplit(indexLigne, FPS_PO_Sheet1) Then
                    i = indexLigne
                Else
                    i = indexLigne - 1
                End If

            Else

                ' For a principal row, the False flag is used only when both the row's index
                ' differs from indexLigneGeneralPO and its vendor differs from this PO's supplier.
                ' For example, a row whose index equals indexLigneGeneralPO gets True whatever its
                ' vendor.
                If FPS_PO_Sheet1.Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value <> indexLigneGeneralPO And FPS_PO_Sheet1.Cells(i, SAVE_FPS_COL_PO_PN_IDVENDOR).Value <> POTemp.IDFournisseur Then
                    AjouteInfosLignePO(LignePOTemp, CInt(FPS_PO_Sheet1.Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value), False)
                Else
                    AjouteInfosLignePO(LignePOTemp, CInt(FPS_PO_Sheet1.Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value), True)
                End If


            End If

            ' The first line gets rank 1, and rang keeps that value as the RangParent of every
            ' child added below.
            rang = rangGeneralPO
            LignePOTemp.Rang = rang
            rangGeneralPO += 1


            ' Lignes is replaced by a one-element array, so the first line is at index 0 and later
            ' children are appended after it.
            ReDim PO(indexPO).Lignes(0)
            PO(indexPO).Lignes(0) = LignePOTemp
            LignePOTemp = Nothing

            ' Scans the interchange and split rows that follow and adds each as a child line with
            ' ranks 2, 3 and so on; the scan ends at the first row of another kind or at the last
            ' spread row.
            If i <> FPS_PO_Sheet1.RowCount - 1 Then
                i += 1

                Do While LigneInterchange(i, FPS_PO_Sheet1) Or LigneSplit(i, FPS_PO_Sheet1)
                    ' A group row whose IDPN is already in listeIDPN jumps straight to the advance
                    ' step, so no duplicate child is added.
                    If LigneGroupe(i, FPS_PO_Sheet1) AndAlso listeIDPN.Contains(FPS_PO_Sheet1.Cells(i, SAVE_FPS_COL_PO_PN_IDPN).Value) Then
                        GoTo IgnoreInsertion
                    End If

                    If LigneSplit(i, FPS_PO_Sheet1) Then

                        ' Moves through the split run until it reaches the chosen row or leaves
                        ' the run.
                        Do While LigneSplit(i, FPS_PO_Sheet1) AndAlso i <> indexLigneSpread
                            i = i + 1
                        Loop

                        If PO(indexPO).Lignes Is Nothing Then
                            l = 0
                        Else
                            l = PO(indexPO).Lignes.GetUpperBound(0) + 1
                        End If

                        ReDim Preserve PO(indexPO).Lignes(l)
                        LignePOTemp = New CLignePO
                        ' If the chosen row was reached, it is added with True. Otherwise the last
                        ' split row (i - 1) is added with False, and i is stepped back one so that
                        ' the advance at the loop's end lands on the row that ended the run.
                        If i = indexLigneSpread Then
                            AjouteInfosLignePO(LignePOTemp, CInt(FPS_PO_Sheet1.Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value), True)
                        Else
                            AjouteInfosLignePO(LignePOTemp, CInt(FPS_PO_Sheet1.Cells(i - 1, SAVE_FPS_COL_PO_PN_INDEX).Value), False)
                            i = i - 1
                        End If

                        LignePOTemp.Rang = rangGeneralPO
                        rangGeneralPO += 1
                        LignePOTemp.RangParent = rang
                        listeIDPN.Add(LignePOTemp.IDPN)
                        PO(indexPO).Lignes(l) = LignePOTemp
                        LignePOTemp = Nothing
                    Else
                        ' An interchange row: the run of consecutive interchange rows that share
                        ' row i's IDPN is scanned for the last one whose vendor is this PO's
                        ' supplier.
                        l = PO(indexPO).Lignes.GetUpperBound(0) + 1
                        ReDim Preserve PO(indexPO).Lignes(l)
                        firstLignePOIDFournisseur = -1
                        lastLignePOIDFournisseur = i

                        LignePOTemp = New CLignePO

                        Do While LigneInterchange(lastLignePOIDFournisseur, FPS_PO_Sheet1) AndAlso FPS_PO_Sheet1.Cells(lastLignePOIDFournisseur, SAVE_FPS_COL_PO_PN_IDPN).Value = FPS_PO_Sheet1.Cells(i, SAVE_FPS_COL_PO_PN_IDPN).Value
                            If FPS_PO_Sheet1.Cells(lastLignePOIDFournisseur, SAVE_FPS_COL_PO_PN_IDVENDOR).Value = POTemp.IDFournisseur Then firstLignePOIDFournisseur = lastLignePOIDFournisseur
                            If lastLignePOIDFournisseur <> FPS_PO_Sheet1.RowCount - 1 Then lastLignePOIDFournisseur += 1 Else Exit Do
                        Loop

                        ' That row is added with True when one was found; otherwise row i is added
                        ' with False, so one child line stands for the whole run.
                        If firstLignePOIDFournisseur <> -1 Then AjouteInfosLignePO(LignePOTemp, CInt(FPS_PO_Sheet1.Cells(firstLignePOIDFournisseur, SAVE_FPS_COL_PO_PN_INDEX).Value), True) Else AjouteInfosLignePO(LignePOTemp, CInt(FPS_PO_Sheet1.Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value), False)

                        ' i is set to the run's last row, so the advance below moves past the
                        ' whole run. For example, with interchange rows 10 to 12 sharing an IDPN
                        ' and row 13 of another kind, the scan stops at 13 and i becomes 12.
                        If LigneInterchange(lastLignePOIDFournisseur, FPS_PO_Sheet1) AndAlso FPS_PO_Sheet1.Cells(lastLignePOIDFournisseur, SAVE_FPS_COL_PO_PN_IDPN).Value = FPS_PO_Sheet1.Cells(i, SAVE_FPS_COL_PO_PN_IDPN).Value Then i = lastLignePOIDFournisseur Else i = lastLignePOIDFournisseur - 1

                        LignePOTemp.Rang = rangGeneralPO
                        rangGeneralPO += 1
                        LignePOTemp.RangParent = rang
                        PO(indexPO).Lignes(l) = LignePOTemp
                        listeIDPN.Add(LignePOTemp.IDPN)
                        firstLignePOIDFournisseur = -1
                        LignePOTemp = Nothing
                    End If

IgnoreInsertion:


                    ' Advances one row, or ends the scan at the last spread row.
                    If i <> FPS_PO_Sheet1.RowCount - 1 Then i += 1 Else Exit Do

                Loop

            End If

            ' InfosStatut is reset, then the new PO is given the in-progress status before it is
            ' handed to the tab.
            POTemp.InfosStatut = Nothing
            POTemp.InfosStatut.IDStatut = TalvoVia.Statut.PO.EnCours
            TabPOTemp.GetSetChangementPO = True
            TabPOTemp.GetSetPO = POTemp

        Else

            ' The tab already exists, so the CPO is looked up by the supplier ID stored in the
            ' tab's Tag.
            indexPO = GetIndexPO(TAB_PO.TabPages(indexTabPO).Tag)

            If LigneInterchange(indexLigneSpread, FPS_PO_Sheet1) Then
                lastRangChild = -1
                ' As in the creation branch, this walks up to the row the interchange row hangs
                ' from, and that row's IDPN identifies the parent line in the PO.
                i = indexLigneSpread

                Do While LigneInterchange(i, FPS_PO_Sheet1) Or LigneSplit(i, FPS_PO_Sheet1)
                    i = i - 1
                Loop

                IDPNLigneGeneralPO = FPS_PO_Sheet1.Cells(i, SAVE_FPS_COL_PO_PN_IDPN).Value

                ' lastRangChild becomes the index of the first principal PO line with that IDPN,
                ' or stays -1 when the PO has none.
                For indexLigneGeneral = 0 To PO(indexPO).Lignes.GetUpperBound(0)

                    If LignePrincipale(PO(indexPO).Lignes(indexLigneGeneral)) AndAlso PO(indexPO).Lignes(indexLigneGeneral).IDPN = IDPNLigneGeneralPO Then
                        lastRangChild = indexLigneGeneral
                        Exit For
                    End If

                Next

                If lastRangChild <> -1 Then

                    indexLigne = -1

                    ' Among children of that parent with the general line's IDPN, the first with
                    ' IDFournisseur 0 is taken at once. Otherwise the highest-ranked child with
                    ' the same IDCond and IDUOM is remembered in indexLigne. indexLigneIDPN ends
                    ' on the last child seen.
                    For j = 0 To PO(indexPO).Lignes.GetUpperBound(0)
                        If PO(indexPO).Lignes(j).IDPN = GeneralPO.Lignes(indexLigneGeneralPO).IDPN AndAlso PO(indexPO).Lignes(j).RangParent = PO(indexPO).Lignes(lastRangChild).Rang Then
                            If PO(indexPO).Lignes(j).IDFournisseur = 0 Then
                                indexLigneIDPN = j
                                Exit For
                            ElseIf PO(indexPO).Lignes(j).IDCond = GeneralPO.Lignes(indexLigneGeneralPO).IDCond AndAlso PO(indexPO).Lignes(j).IDUOM = GeneralPO.Lignes(indexLigneGeneralPO).IDUOM Then
                                If lastRangPO < PO(indexPO).Lignes(j).Rang Then
                                    indexLigne = j
                                    lastRangPO = PO(indexPO).Lignes(j).Rang
                                End If
                            End If
                            indexLigneIDPN = j
                        End If
                    Next

                    If PO(indexPO).Lignes(indexLigneIDPN).IDFournisseur <> 0 AndAlso indexLigne <> -1 Then indexLigneIDPN = indexLigne

                    ' A child with IDFournisseur 0 is filled in place. Otherwise a new child is
                    ' appended, ranked just after the chosen child, under the same parent.
                    If PO(indexPO).Lignes(indexLigneIDPN).IDFournisseur = 0 Then

                        AjouteInfosLignePO(PO(indexPO).Lignes(indexLigneIDPN), CInt(FPS_PO_Sheet1.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_INDEX).Value), True)

                    Else

                        l = PO(indexPO).Lignes.GetUpperBound(0) + 1
                        ReDim Preserve PO(indexPO).Lignes(l)

                        LignePOTemp = New CLignePO
                        AjouteInfosLignePO(LignePOTemp, CInt(FPS_PO_Sheet1.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_INDEX).Value), True)
                        indexLigneGeneral = PO(indexPO).Lignes(indexLigneIDPN).Rang + 1
                        LignePOTemp.Rang = indexLigneGeneral
                        LignePOTemp.RangParent = PO(indexPO).Lignes(lastRangChild).Rang

                        PO(indexPO).Lignes(l) = LignePOTemp

                        ' Every other line whose Rang or RangParent is at or above the new rank
                        ' moves up by one, keeping ranks unique and parent links pointing at the
                        ' same lines. For example, with a new Rang of 5, Rang 5 becomes 6 and
                        ' RangParent 5 becomes 6.
                        For i = 0 To PO(indexPO).Lignes.GetUpperBound(0)
                            If i <> l Then
                                If PO(indexPO).Lignes(i).RangParent >= PO(indexPO).Lignes(l).Rang Then PO(indexPO).Lignes(i).RangParent = PO(indexPO).Lignes(i).RangParent + 1
                                If PO(indexPO).Lignes(i).Rang >= PO(indexPO).Lignes(l).Rang Then PO(indexPO).Lignes(i).Rang = PO(indexPO).Lignes(i).Rang + 1
                            End If
                        Next
                        LignePOTemp = Nothing
                    End If

                Else

                    ' With no parent line in the PO, AjouteLignesInterchange is asked to add one
                    ' and returns its index; -1 ends the method with nothing filled.
                    l = AjouteLignesInterchange(IDPNLigneGeneralPO, indexPO, -1)
                    If l = -1 Then Exit Sub

                    For indexLigneIDPN = l To PO(indexPO).Lignes.GetUpperBound(0)
                        ' The line to fill is the one from index l onwards that has the chosen
                        ' row's IDPN and whose RangParent is the Rang of the line at l.
                        If PO(indexPO).Lignes(indexLigneIDPN).IDPN = FPS_PO_Sheet1.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_IDPN).Value AndAlso PO(indexPO).Lignes(indexLigneIDPN).RangParent = PO(indexPO).Lignes(l).Rang Then
                            indexLigneTrouvee = indexLigneIDPN
                            Exit For
                        End If
                    Next

                    AjouteInfosLignePO(PO(indexPO).Lignes(indexLigneTrouvee), CInt(FPS_PO_Sheet1.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_INDEX).Value), True)

                End If


            Else

                LignePOTemp = New CLignePO

                indexLigneIDPN = -1
                lastRangChild = -1

                ' Looks for a principal line with the general line's IDPN. The scan stops at the
                ' first one that is empty (IDCond 0) or has the same IDCond and IDUOM. Meanwhile
                ' lastRangChild tracks the highest-ranked principal line, or interchange child of
                ' it, seen before the stop.
                For indexLigneGeneral = 0 To PO(indexPO).Lignes.GetUpperBound(0)

                    If LignePrincipale(PO(indexPO).Lignes(indexLigneGeneral)) AndAlso PO(indexPO).Lignes(indexLigneGeneral).IDPN = GeneralPO.Lignes(indexLigneGeneralPO).IDPN Then


                        If lastRangGeneral < PO(indexPO).Lignes(indexLigneGeneral).Rang Then
                            lastRangChild = indexLigneGeneral
                            lastRangGeneral = PO(indexPO).Lignes(indexLigneGeneral).Rang
                            rang = PO(indexPO).Lignes(indexLigneGeneral).Rang
                        End If


                        If PO(indexPO).Lignes(indexLigneGeneral).IDCond = 0 Or (PO(indexPO).Lignes(indexLigneGeneral).IDCond = GeneralPO.Lignes(indexLigneGeneralPO).IDCond AndAlso PO(indexPO).Lignes(indexLigneGeneral).IDUOM = GeneralPO.Lignes(indexLigneGeneralPO).IDUOM) Then
                            indexLigneIDPN = indexLigneGeneral
                            Exit For
                        End If
                    End If

                    ' rang is still 0 from its declaration until a matching principal line is
                    ' seen, so before that only children with RangParent 0 can move lastRangChild.
                    If LigneInterchange(PO(indexPO).Lignes(indexLigneGeneral)) AndAlso PO(indexPO).Lignes(indexLigneGeneral).RangParent = rang Then
                        If lastRangGeneral < PO(indexPO).Lignes(indexLigneGeneral).Rang Then
                            lastRangChild = indexLigneGeneral
                            lastRangGeneral = PO(indexPO).Lignes(indexLigneGeneral).Rang
                        End If
                    End If
                Next

                If indexLigneIDPN <> -1 Then
                    ' An empty principal line (IDCond 0) is filled in place, with no new line
                    ' added.
                    If PO(indexPO).Lignes(indexLigneIDPN).IDCond = 0 Then
                        AjouteInfosLignePO(PO(indexPO).Lignes(indexLigneIDPN), CInt(FPS_PO_Sheet1.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_INDEX).Value), True)
                    Else
                        ' Otherwise the new line is ranked one above the highest Rang among later
                        ' principal lines with the same IDPN, IDCond and IDUOM. For example,
                        ' matches at Rang 2 and 6 give the new line Rang 7.
                        indexLigneGeneral = PO(indexPO).Lignes(indexLigneIDPN).Rang

                        For i = indexLigneIDPN + 1 To PO(indexPO).Lignes.GetUpperBound(0)
                            If LignePrincipale(PO(indexPO).Lignes(i)) AndAlso PO(indexPO).Lignes(i).IDPN = GeneralPO.Lignes(indexLigneGeneralPO).IDPN AndAlso PO(indexPO).Lignes(i).IDCond = GeneralPO.Lignes(indexLigneGeneralPO).IDCond AndAlso PO(indexPO).Lignes(i).IDUOM = GeneralPO.Lignes(indexLigneGeneralPO).IDUOM Then
                                If indexLigneGeneral < PO(indexPO).Lignes(i).Rang Then indexLigneGeneral = PO(indexPO).Lignes(i).Rang

                            End If
                        Next

                        indexLigneGeneral = indexLigneGeneral + 1

                        l = PO(indexPO).Lignes.GetUpperBound(0) + 1
                        ReDim Preserve PO(indexPO).Lignes(l)

                        LignePOTemp = New CLignePO
                        AjouteInfosLignePO(LignePOTemp, CInt(FPS_PO_Sheet1.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_INDEX).Value), True)
                        LignePOTemp.Rang = indexLigneGeneral

                        PO(indexPO).Lignes(l) = LignePOTemp

                        ' Same renumbering as above: lines at or above the new rank shift up by
                        ' one, in both Rang and RangParent.
                        For i = 0 To PO(indexPO).Lignes.GetUpperBound(0)
                            If i <> l Then
                                If PO(indexPO).Lignes(i).RangParent >= PO(indexPO).Lignes(l).Rang Then PO(indexPO).Lignes(i).RangParent = PO(indexPO).Lignes(i).RangParent + 1
                                If PO(indexPO).Lignes(i).Rang >= PO(indexPO).Lignes(l).Rang Then PO(indexPO).Lignes(i).Rang = PO(indexPO).Lignes(i).Rang + 1
                            End If
                        Next
                        LignePOTemp = Nothing
                    End If
                Else
                    ' With no usable principal line, AjouteLignesInterchange is called with the
                    ' IDPN and lastRangChild; -1 ends the method, otherwise the line at the
                    ' returned index is filled.
                    l = AjouteLignesInterchange(GeneralPO.Lignes(indexLigneGeneralPO).IDPN, indexPO, lastRangChild)
                    If l = -1 Then Exit Sub
                    AjouteInfosLignePO(PO(indexPO).Lignes(l), CInt(FPS_PO_Sheet1.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_INDEX).Value), True)

                End If

            End If


        End If

    End Sub

#End Region

End Class
