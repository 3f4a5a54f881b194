' Lets the RFQ form add a supplier to a part row in the main grid, open a per-supplier tab, and
' add grid columns for part characteristics the grid does not show yet. When a part is offered by
' a supplier, AjouteInfosPN either appends a new CLigneRFQ cloned from the clicked row or writes
' the supplier onto the existing row. It keeps GeneralRFQ.Lignes, EtatsLignes and
' EtatsCommentaires in step. AjouteOnglet reuses or builds a CTabRFQ for that supplier and fills
' it either with a fresh RFQ or with quote data from the service. AjouteColonnesCaracteristiques
' inserts spread columns and shifts every saved SAVE_FPS_COL_RFQ_* index behind the characteristic
' block, so later cell access keeps hitting the right columns.
Imports System.Web.Services.Protocols
Imports FarPoint.Win.Spread
Imports TalvoVia
Imports SPM.Module1
Imports SPM_Core.Constantes

Partial Public Class FRM_RFQ
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region " Windows Form Designer generated code "

#End Region

#Region " Déclarations des variables "


#End Region

#Region " Gestion de l'ouverture  de l'ajout d'une ligne dans le pivot du Spread a partir des infos du dernier PN "
    ''' <summary>
    ''' InfosPN carries the supplier ID in slot 0, and slots 1 and 2 are joined with " - " into
    ''' Origine. The function only assigns its result in the new-row branch, with the row index
    ''' returned by the display routine; in the in-place branch it returns the Integer default, 0.
    ''' </summary>
    Public Function AjouteInfosPN(ByVal indexLigneSpread As Integer, ByVal InfosPN() As Object, Optional ByRef SheetView As FarPoint.Win.Spread.SheetView = Nothing) As Integer
        ' Stays True while rows are rewritten and is set back to False only at the very end.
        ChargementEnCours = True
        If SheetView Is Nothing Then SheetView = FPS_RFQ_Sheet1

        '----- Si le Vendor a changé, on ajoute une nouvelle Ligne
        Dim indexPN As Integer = CType(SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_IDPN).Value, Integer)

        If LigneSplit(indexLigneSpread, SheetView) Then
            Dim i As Integer = indexLigneSpread
            While LigneSplit(i, SheetView)
                i -= 1
            End While
        End If

        ' Read before anything is inserted, so the new row is displayed with the same kind
        ' (principal or interchange) as the clicked row.
        Dim LigneParent As Boolean = LignePrincipale(indexLigneSpread, SheetView)
        Dim j As Integer
        Dim k As Integer
        Dim RangIndex As Integer

        ' A row that already has a supplier, or a group row, gets a new sibling row for this
        ' supplier. A row without a supplier is filled in place by the Else branch.
        If (SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_IDVENDOR).Value <> Nothing) Or LigneGroupe(indexLigneSpread, SheetView) Then
            '----- On recherche la ligne parent contenant déjà ce vendor pour trouver l'index de la ligne la plus récente pour ce vendor
            '----- Si un nouveau vendor n'est pas porté à un groupe, alors il est intégré dans le milieu de la famille, a la derniere position de ce row ordinaire
            j = indexLigneSpread + 1
            k = indexLigneSpread + 1

            Dim LigneVendorTrouvee As Boolean = False

            ' Scans the split rows directly below the clicked row. k ends on the last one with the
            ' same supplier, or else on the last split row. Example: clicked row 10, split rows 11
            ' and 12, row 13 not split. A match at 11 gives k=11; no match gives j=13, so k=12. If
            ' row 11 is not split, k stays 10.
            While (j <> SheetView.RowCount) AndAlso (LigneSplit(j, SheetView))
                If SheetView.Cells(j, SAVE_FPS_COL_RFQ_IDVENDOR).Value = InfosPN(0) Then

                    LigneVendorTrouvee = True
                    k = j

                End If
                j += 1
            End While

            If LigneVendorTrouvee = False Then k = j - 1

            ' The new line always goes at the end of GeneralRFQ.Lignes. Its array position is what
            ' the grid's INDEX column later refers to.
            RangIndex = GeneralRFQ.Lignes.GetUpperBound(0) + 1
            ReDim Preserve GeneralRFQ.Lignes(RangIndex)
            GeneralRFQ.Lignes(RangIndex) = New CLigneRFQ

            ' A group row holds no line data of its own, so the identity fields are copied from
            ' the row just below it. This needs a row to exist there.
            If LigneGroupe(indexLigneSpread, SheetView) Then indexLigneSpread += 1

            GeneralRFQ.Lignes(RangIndex).Selection = True
            GeneralRFQ.Lignes(RangIndex).IDLigne = 0
            ' Identity fields (parent rank, description, interchange type, kit rank, part IDs, PN)
            ' come from the clicked row. RangParent is written twice with the same value.
            GeneralRFQ.Lignes(RangIndex).RangParent = GeneralRFQ.Lignes(CInt(SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_INDEX).Value)).RangParent
            GeneralRFQ.Lignes(RangIndex).Description = GeneralRFQ.Lignes(CInt(SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_INDEX).Value)).Description
            GeneralRFQ.Lignes(RangIndex).TypeInterchange = GeneralRFQ.Lignes(CInt(SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_INDEX).Value)).TypeInterchange
            GeneralRFQ.Lignes(RangIndex).RangKitParent = GeneralRFQ.Lignes(CInt(SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_INDEX).Value)).RangKitParent
            GeneralRFQ.Lignes(RangIndex).IDPN = GeneralRFQ.Lignes(CInt(SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_INDEX).Value)).IDPN
            GeneralRFQ.Lignes(RangIndex).Kit = GeneralRFQ.Lignes(CInt(SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_INDEX).Value)).Kit
            GeneralRFQ.Lignes(RangIndex).PN = GeneralRFQ.Lignes(CInt(SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_INDEX).Value)).PN
            GeneralRFQ.Lignes(RangIndex).RangParent = GeneralRFQ.Lignes(CInt(SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_INDEX).Value)).RangParent
            GeneralRFQ.Lignes(RangIndex).IDFournisseur = CInt(InfosPN(0))
            GeneralRFQ.Lignes(RangIndex).Origine = CStr(InfosPN(1) & " - " & InfosPN(2))
            ' Rank, UOM, characteristics and quantity come from row k instead, so the new line
            ' ranks right after that supplier's last row. Example: row k has Rang 3, so the new
            ' line gets Rang 4. The characteristics array goes through CopyObject rather than
            ' being assigned directly.
            GeneralRFQ.Lignes(RangIndex).Rang = GeneralRFQ.Lignes(CInt(SheetView.Cells(k, SAVE_FPS_COL_RFQ_INDEX).Value)).Rang + 1
            GeneralRFQ.Lignes(RangIndex).UOM = GeneralRFQ.Lignes(CInt(SheetView.Cells(k, SAVE_FPS_COL_RFQ_INDEX).Value)).UOM
            GeneralRFQ.Lignes(RangIndex).Caracteristiques = CType(CopyObject(GeneralRFQ.Lignes(CInt(SheetView.Cells(k, SAVE_FPS_COL_RFQ_INDEX).Value)).Caracteristiques), CLigneRFQ.SCaracteristique())
            GeneralRFQ.Lignes(RangIndex).Qte = GeneralRFQ.Lignes(CInt(SheetView.Cells(k, SAVE_FPS_COL_RFQ_INDEX).Value)).Qte

            ' EtatsLignes and EtatsCommentaires grow by one alongside Lignes. The last EtatsLignes
            ' slot is marked changed, and that is the new line only if the arrays had the same
            ' length as Lignes before the call.
            RangNouvelleLigne += 1
            ReDim Preserve EtatsLignes(EtatsLignes.GetUpperBound(0) + 1)
            ReDim Preserve EtatsCommentaires(EtatsCommentaires.GetUpperBound(0) + 1)
            EtatsLignes(EtatsLignes.GetUpperBound(0)) = Etat.Change

            ' The display routine puts the line into the grid and returns the row it used, which
            ' becomes this function's result.
            If LigneParent Then
                AjouteInfosPN = AfficheLignePrincipale(RangIndex, SheetView)
            Else
                AjouteInfosPN = AfficheLigneInterchange(RangIndex, SheetView)
            End If
            ' Renumbers the items because an inserted row shifts the numbering of the rows after
            ' it.
            AfficheNumeroItem(SheetView)

        Else

            ' The INDEX cell holds the line's position in GeneralRFQ.Lignes, so the supplier is
            ' written onto the existing line object.
            RangIndex = CType(SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_INDEX).Value, Integer)
            GeneralRFQ.Lignes(RangIndex).Selection = True
            GeneralRFQ.Lignes(RangIndex).IDFournisseur = CType(InfosPN(0), Integer)
            GeneralRFQ.Lignes(RangIndex).Origine = CStr(InfosPN(1) & " - " & InfosPN(2))

            ' A zero quantity is raised to 1 once a supplier is assigned; other quantities are
            ' kept.
            If GeneralRFQ.Lignes(RangIndex).Qte = 0 Then GeneralRFQ.Lignes(RangIndex).Qte = 1

            '----- Affecte les infos (autres que le pn ou le kit ou la conso ou le UOM) à la ligne sélectionnée (si split alors elle seule sauf le pn)
            AfficheInfosCommunesLigne(RangIndex, indexLigneSpread, SheetView)
            EtatsLignes(RangIndex) = Etat.Change

        End If
        ' Both branches end here: the supplier's data is flagged for refresh and the form is
        ' marked as changed.
        SetRefreshNeeded(CInt(InfosPN(0)))
        Changement = True
        ChargementEnCours = False
    End Function

    ''' <summary>
    ''' Tab 0 is not a supplier tab, so supplier tab i pairs with RFQ(i-1). With ModeAjout True a
    ''' new RFQ is built locally. Otherwise RFQ(i-1) must already hold an existing RFQ, whose quote
    ''' is loaded from the service.
    ''' </summary>
    Private Sub AjouteOnglet(ByVal InfosPN() As Object, ByVal ModeAjout As Boolean)
        '----- Vérifie la présence d'un onglet RFQ possédant le même vendor
        Dim i As Integer
        Dim Trouve As Boolean
        Dim TabRFQ As CTabRFQ

        ' The search starts at tab 1 and matches on Tag(0). Each supplier tab's Tag is the whole
        ' InfosPN array stored at creation, so Tag(0) is its supplier ID.
        If TAB_RFQ.TabPages.Count > 1 Then
            For i = 1 To TAB_RFQ.TabPages.Count - 1
                If TAB_RFQ.TabPages(i).Tag(0) = InfosPN(0) Then
                    TabRFQ = CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ)
                    Trouve = True
                    Exit For
                End If
            Next i
        End If

        ' Everything below runs only when no tab exists for this supplier; a matching tab is left
        ' untouched.
        If Trouve = False Then

            ' The tab title is the RFQ number followed by InfosPN(1), the same text later used as
            ' the supplier RFQ number.
            TAB_RFQ.TabPages.Add(New TabPage(TBX_NUMBER.Text & " - " & InfosPN(1)))
            i = TAB_RFQ.TabPages.Count - 1
            TAB_RFQ.TabPages(i).Tag = InfosPN

            TabRFQ = New CTabRFQ
            TabRFQ.Mode = Me.ModeOuverture
            TabRFQ.Dock = DockStyle.Fill
            TabRFQ.SetFormPrincipale = Me
            TabRFQ.TBX_SITE.Text = CBX_SITE.Text

            ' Grid and comment edits made inside the tab reach the form through these handlers.
            AddHandler TabRFQ.CellChanged, AddressOf TabPage_CellChanged
            AddHandler TabRFQ.CommentAdded, AddressOf TabPage_CommentAdded
            AddHandler TabRFQ.CommentRemoved, AddressOf TabPage_CommentRemoved
            AddHandler TabRFQ.CommentChanged, AddressOf TabPage_CommentChanged

            TAB_RFQ.TabPages(i).Controls.Add(TabRFQ)
            ' Grows by one slot for every new tab.
            ReDim Preserve TABRFQDejaActive(TABRFQDejaActive.GetUpperBound(0) + 1)

            If ModeAjout = True Then

                ' Grows RFQ so that RFQ(i-1) exists for the new tab, since the assignment at the
                ' end of this method reads it.
                ReDim Preserve RFQ(RFQ.GetUpperBound(0) + 1)

                '-----  Initialisation des infos RFQ propres à ce fournisseur (à partir des données ouvertes dans le main)
                Dim MonRFQ As New CRFQ
                Dim AujourdHui As System.DateTime = DateTime.Now
                ' The deadline is tomorrow at the current time. It goes through ToString and
                ' CDate, so it is formatted and parsed back in the current culture.
                MonRFQ.DeadLine = CDate(AujourdHui.AddDays(1).ToString)


                MonRFQ.Operateur = User.Prenom & " " & User.Nom
                MonRFQ.Numero = TBX_NUMBER.Text & " - " & InfosPN(1)
                MonRFQ.Fournisseur = InfosPN(1) & " - " & InfosPN(2)
                MonRFQ.IDFournisseur = CInt(InfosPN(0))

                MonRFQ.IDCriticite = 1              '----- Un RFQ est toujours générée avec la criticité commune dont l'IDCriticite = 1

                ' A failed contact lookup shows an error dialog but does not stop the method; the
                ' RFQ is created without a contact.
                Try
                    '----- Récupère le contact par défaut de ce fournisseur
                    Dim UnContact As Third.CContact = webContact.getDefautInfos(CInt(InfosPN(0)))

                    If (Not UnContact Is Nothing) Then

                        ' The RFQ holds a one-element contact array, filled field by field from
                        ' the supplier's default contact.
                        ReDim MonRFQ.Contact(0)
                        MonRFQ.Contact(0) = New Third.CContact

                        MonRFQ.Contact(0).Adresse1 = UnContact.Adresse1
                        MonRFQ.Contact(0).Adresse2 = UnContact.Adresse2
                        MonRFQ.Contact(0).Adresse3 = UnContact.Adresse3
                        MonRFQ.Contact(0).Defaut = UnContact.Defaut
                        MonRFQ.Contact(0).Departement = UnContact.Departement
                        MonRFQ.Contact(0).Fax = UnContact.Fax
                        MonRFQ.Contact(0).Fonction = UnContact.Fonction
                        MonRFQ.Contact(0).IDContact = UnContact.IDContact
                        MonRFQ.Contact(0).IDDepartement = UnContact.IDDepartement
                        MonRFQ.Contact(0).IDPays = UnContact.IDPays
                        MonRFQ.Contact(0).IDSite = UnContact.IDSite
                        MonRFQ.Contact(0).IDTiers = UnContact.IDTiers
                        MonRFQ.Contact(0).Mail = UnContact.Mail
                        MonRFQ.Contact(0).Nom = UnContact.Nom
                        MonRFQ.Contact(0).NomSite = UnContact.NomSite
                        MonRFQ.Contact(0).Note = UnContact.Note
                        MonRFQ.Contact(0).Portable = UnContact.Portable
                        MonRFQ.Contact(0).Prenom = UnContact.Prenom
                        MonRFQ.Contact(0).SITA = UnContact.SITA
                        MonRFQ.Contact(0).Tel = UnContact.Tel
                        MonRFQ.Contact(0).Ville = UnContact.Ville
                        MonRFQ.Contact(0).ZC = UnContact.ZC

                        UnContact = Nothing
                    End If
                Catch ex As Exception
                    Dim FRM As New FRM_Erreur(ressource.GetString("Error_GettingContactInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.Error)
                    FRM.ShowDialog()
                    FRM.Dispose()
                End Try

                ' The supplier's default address of type "F" is fetched the same way; a failure is
                ' reported and the RFQ goes on without address data.
                Try
                    '----- Récupère l'adresse du site global de ce fournisseur (chez le fournisseur)
                    Dim UneAdresse As Third.CCoordonnees = webCoord.getDefautInfos(CInt(InfosPN(0)), "F"c)

                    ' An address with an empty site name gets the localized main-site label before
                    ' it is copied.
                    If (Not UneAdresse Is Nothing) AndAlso UneAdresse.NomSite = "" Then UneAdresse.NomSite = ressource.GetString("Various_MainSite")
                    If (Not UneAdresse Is Nothing) Then

                        MonRFQ.Coord = New Third.CCoordonnees

                        MonRFQ.Coord.Adresse1 = UneAdresse.Adresse1
                        MonRFQ.Coord.Adresse2 = UneAdresse.Adresse2
                        MonRFQ.Coord.Adresse3 = UneAdresse.Adresse3
                        MonRFQ.Coord.Defaut = UneAdresse.Defaut
                        MonRFQ.Coord.Fax = UneAdresse.Fax
                        MonRFQ.Coord.IDCoord = UneAdresse.IDCoord
                        MonRFQ.Coord.IDDevise = UneAdresse.IDDevise
                        MonRFQ.Coord.IDPays = UneAdresse.IDPays
                        MonRFQ.Coord.IDTiers = UneAdresse.IDTiers
                        MonRFQ.Coord.IDTVA = UneAdresse.IDTVA
                        MonRFQ.Coord.Mail = UneAdresse.Mail
                        MonRFQ.Coord.NomSite = UneAdresse.NomSite
                        MonRFQ.Coord.Tel = UneAdresse.Tel
                        MonRFQ.Coord.Type = UneAdresse.Type
                        MonRFQ.Coord.Ville = UneAdresse.Ville
                        MonRFQ.Coord.ZC = UneAdresse.ZC

                        UneAdresse = Nothing
                    End If
                Catch ex As Exception
                    Dim FRM As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.Error)
                    FRM.ShowDialog()
                    FRM.Dispose()
                End Try

                MonRFQ.InfosStatut = New CRFQ.SStatut
                MonRFQ.InfosStatut.IDStatut = Global.TalvoVia.Statut.RFQ.EnCours

                ' The tab is flagged as changed before it receives the RFQ, so the new, not yet
                ' saved data is treated as a pending change.
                TabRFQ.GetSetChangementRFQ = True
                TabRFQ.GetSetInfosRFQ = MonRFQ

                Dim InfosDevis As New RSRFQ.SInfosDevis
                ' A new RFQ starts with a quote dated today, at the status set above.
                InfosDevis.DateDevis = AujourdHui
                InfosDevis.IDStatut = MonRFQ.InfosStatut.IDStatut
                TabRFQ.SetInfosDevis = InfosDevis

            Else
                ' For an existing RFQ, the quote header is read from the service using the RFQ ID
                ' at the tab's slot. On failure the error is shown and the tab keeps no quote
                ' data.
                Try
                    Dim InfosDevis As RSRFQ.SInfosDevis = webRFQ.getInfosDevis(RFQ(i - 1))
                    TabRFQ.SetInfosDevis = InfosDevis

                Catch ex As Exception
                    Dim FRM As New FRM_Erreur(ressource.GetString("Error_GettingRFQInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.Error)
                    FRM.ShowDialog()
                    FRM.Dispose()
                End Try
            End If
            ' Both modes hand the tab its RFQ ID from the slot paired with it.
            TabRFQ.SetIDRFQ = RFQ(i - 1)
        End If
    End Sub
#End Region

#Region " Gestion du tableau de caractéristiques dans le Spread "

    ''' <summary>
    ''' Compares the line's characteristics by IDCaracteristique with those already in
    ''' TabCaracteristiques and adds one grid column for each missing one. A line with no
    ''' characteristics array changes nothing.
    ''' </summary>
    Private Sub AjouteColonnesCaracteristiques(ByVal indexLigne As Integer)
        If Not (GeneralRFQ.Lignes(indexLigne).Caracteristiques Is Nothing) Then
            '----- Recherche les caractèristiques dont les colonnes n'ont pas encore été intégrées dans le spread
            Dim TabCaracteristiquesAAjouter As New ArrayList
            ' Records the position i of each missing characteristic within this line, not the
            ' characteristic itself.
            For i As Integer = 0 To GeneralRFQ.Lignes(indexLigne).Caracteristiques.GetUpperBound(0)
                Dim Trouve As Boolean = False
                For j As Integer = 0 To TabCaracteristiques.Count - 1
                    If CType(TabCaracteristiques(j), CCharacteristic).IDCaracteristique = GeneralRFQ.Lignes(indexLigne).Caracteristiques(i).Caracteristique.IDCaracteristique Then
                        Trouve = True
                        Exit For
                    End If
                Next
                '----- Si pas trouvée, alors on l'ajoute à la liste des caractéristique dont la colonne doit être créée dans le spread
                If Trouve = False Then TabCaracteristiquesAAjouter.Add(i)
            Next
            Dim NbColCaracteristiquesAAjouter As Integer = TabCaracteristiquesAAjouter.Count
            If NbColCaracteristiquesAAjouter > 0 Then
                '----- On décale les colonnes suivantes
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_SELECTION Then SAVE_FPS_COL_RFQ_SELECTION += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_PN Then SAVE_FPS_COL_RFQ_PN += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_DESCRIPTION Then SAVE_FPS_COL_RFQ_DESCRIPTION += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_TYPEALTERNATE Then SAVE_FPS_COL_RFQ_TYPEALTERNATE += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_COND Then SAVE_FPS_COL_RFQ_COND += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_QTY Then SAVE_FPS_COL_RFQ_QTY += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_VENDOR Then SAVE_FPS_COL_RFQ_VENDOR += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_UOM Then SAVE_FPS_COL_RFQ_UOM += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_UNITPRICE Then SAVE_FPS_COL_RFQ_UNITPRICE += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_CURRENCY Then SAVE_FPS_COL_RFQ_CURRENCY += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_MOQ Then SAVE_FPS_COL_RFQ_MOQ += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_MIN Then SAVE_FPS_COL_RFQ_MIN += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_MAX Then SAVE_FPS_COL_RFQ_MAX += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_LEADTIME Then SAVE_FPS_COL_RFQ_LEADTIME += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_LEADTIMEUNIT Then SAVE_FPS_COL_RFQ_LEADTIMEUNIT += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_COSTS Then SAVE_FPS_COL_RFQ_COSTS += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_COSTS_CURRENCY Then SAVE_FPS_COL_RFQ_COSTS_CURRENCY += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_COSTS_BUTTON Then SAVE_FPS_COL_RFQ_COSTS_BUTTON += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_CERTIFICATION Then SAVE_FPS_COL_RFQ_CERTIFICATION += NbColCaracteristiquesAAjouter
                If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON Then SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON += NbColCaracteristiquesAAjouter

                ' Inserts the new columns right after the existing characteristic columns.
                ' Example: block starting at 3 with 2 columns already present, so insertion starts
                ' at 5. This relies on FPS_COL_RFQ_NBCHARACTERISTIC equalling
                ' TabCaracteristiques.Count here.
                FPS_RFQ_Sheet1.Columns.Add(SAVE_FPS_COL_RFQ_CHARACTERISTIC + FPS_COL_RFQ_NBCHARACTERISTIC, NbColCaracteristiquesAAjouter)

                ' Each pass configures one inserted column and appends its characteristic to
                ' TabCaracteristiques.
                For c As Integer = 0 To TabCaracteristiquesAAjouter.Count - 1

                    '----- Ajoute la caractéristique au tableau de noms de caractéristiques
                    Dim indexCaracteristique As Integer = CInt(TabCaracteristiquesAAjouter(c))

                    '----- Ajoute une combo si la caractéristique est de type Liste pour permettre la sélection des valeurs possibles
                    Dim UnCell As CSpreadCombo = Nothing
                    ' A list-type characteristic gets a combo cell built from its possible values,
                    ' as ID and label pairs. Any other characteristic gets a plain text cell.
                    If GeneralRFQ.Lignes(indexLigne).Caracteristiques(indexCaracteristique).Caracteristique.Liste = True Then
                        Dim ListeItems(GeneralRFQ.Lignes(indexLigne).Caracteristiques(indexCaracteristique).Caracteristique.Valeurs.GetUpperBound(0)) As ComboItem
                        For i As Integer = 0 To GeneralRFQ.Lignes(indexLigne).Caracteristiques(indexCaracteristique).Caracteristique.Valeurs.GetUpperBound(0)
                            ListeItems(i) = New ComboItem
                            ListeItems(i).m_ID = GeneralRFQ.Lignes(indexLigne).Caracteristiques(indexCaracteristique).Caracteristique.Valeurs(i).IDValeur
                            ListeItems(i).m_Libelle = GeneralRFQ.Lignes(indexLigne).Caracteristiques(indexCaracteristique).Caracteristique.Valeurs(i).Libelle
                        Next i
                        UnCell = New CSpreadCombo(ListeItems, -1)
                    End If

                    '----- Les nouvelles colonnes "caract" sont systèmatiquement insérées juste avant le PN
                    Dim RangNouvelleColCaracteristique As Integer = SAVE_FPS_COL_RFQ_CHARACTERISTIC + TabCaracteristiques.Count

                    FPS_RFQ_Sheet1.Columns(RangNouvelleColCaracteristique).Width = FPS_COLWIDTH_CHARACTERISTIC
                    FPS_RFQ_Sheet1.Columns(RangNouvelleColCaracteristique).Label = GeneralRFQ.Lignes(indexLigne).Caracteristiques(indexCaracteristique).Caracteristique.Caracteristique
                    ' The column is shown only when characteristic columns are enabled and the PN
                    ' header group is currently open.
                    FPS_RFQ_Sheet1.Columns(RangNouvelleColCaracteristique).Visible = (FPS_COL_RFQ_CHARACTERISTIC_VISIBLE = True AndAlso FPS_RFQ_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_RFQ_PN).Tag = EtatColonne.Ouvert)
                    FPS_RFQ_Sheet1.Columns(RangNouvelleColCaracteristique).HorizontalAlignment = CellHorizontalAlignment.Right
                    ' Locked, so the values are not typed straight into the grid.
                    FPS_RFQ_Sheet1.Columns(RangNouvelleColCaracteristique).Locked = True
                    If Not (UnCell Is Nothing) Then FPS_RFQ_Sheet1.Columns(RangNouvelleColCaracteristique).CellType = UnCell Else FPS_RFQ_Sheet1.Columns(RangNouvelleColCaracteristique).CellType = New FarPoint.Win.Spread.CellType.TextCellType

                    '----- On élargi le span pour composition PN si cette colonne caracteristique a été ajoutée dans le perimetre
                    If RangNouvelleColCaracteristique > SAVE_FPS_COL_RFQ_PN + FPS_RFQ_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_RFQ_PN).ColumnSpan - 1 Then FPS_RFQ_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_RFQ_PN).ColumnSpan += 1

                    ' Appending here keeps TabCaracteristiques in the same order as the
                    ' characteristic columns, so entry n describes column CHARACTERISTIC + n.
                    TabCaracteristiques.Add(GeneralRFQ.Lignes(indexLigne).Caracteristiques(CInt(TabCaracteristiquesAAjouter(c))).Caracteristique)

                    '----- Signale l'ajout de colonne de caractérsitique aux objets UserControls Grille Activité et Grille Activité Kit
                    RaiseEvent CaracteristiqueAdded(TabCaracteristiques.Count - 1)

                Next

                FPS_COL_RFQ_NBCHARACTERISTIC += NbColCaracteristiquesAAjouter
            End If
        End If
    End Sub

#End Region

End Class
