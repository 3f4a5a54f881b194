Imports FarPoint.Win.Spread
Imports TalvoVia
Imports SPM.Module1

''' <summary>
''' Chargement et mise en forme des grilles de la consolidation (webRequisition.getPOAConsolider),
''' et fusion des lignes de demande dans les commandes fournisseur par le menu contextuel.
''' </summary>
Partial Public Class FRM_SelectPOToComplete

    ''' <summary>
    ''' Résultat de CompareCertif : Different (-1) quand une certif de la demande manque à la
    ''' commande ; Same (0) certifs identiques ; Empty (1) la commande couvre toutes celles de la
    ''' demande (la demande n'en exige aucune ou moins).
    ''' </summary>
    Private Enum CompareCertifResult
        Different = -1
        Same = 0
        Empty = 1
    End Enum

#Region "Mise en forme"

    ''' <summary>
    ''' Colonnes de la grille des demandes ouvertes, dans l'ordre des constantes FPS_COL_LGNREQ_*.
    ''' La sélection et les certifications ne sont pas dans la table.
    ''' </summary>
    Private Sub MiseEnFormeSpreadLgnReq()
        Dim champs() As String = {"IDREF", "IDCOND", "IDUOMV", "IDTIERSORIGINE", "IDLGNCMDCLIENT", "DROPSHIPMENT", "QTECONSOL", Nothing, "NOLGNREQ", "PN", "COND", "QTECMD", "QTEREST", "UOMV", Nothing, Nothing, "FOUR", "UOMA"}
        Dim entetes() As String = {"", "", "", "", "", "Header_DropShipment", "Header_BookedQty", "", "Header_Number", "Header_PN", "Header_Cond", "Header_OrderedQty", "Header_RemainingQty", "Header_SaleUOM", "Header_Certification", "", "Header_Vendor", "Header_PurchaseUOM"}
        With FPS_LGNREQ_Sheet1
            .AutoGenerateColumns = False
            .DataMember = "LGNREQ"
            .ColumnCount = champs.Length
            For i As Integer = 0 To champs.Length - 1
                .Columns(i).DataField = champs(i)
                If entetes(i) <> "" Then .Columns(i).Label = GetLocalStr(entetes(i))
                .Columns(i).Locked = True
            Next
            For i As Integer = FPS_COL_LGNREQ_IDREF To FPS_COL_LGNREQ_DROPSHIPMENT
                .Columns(i).Visible = False
            Next
            .Columns(FPS_COL_LGNREQ_SELECTION).CellType = New CellType.CheckBoxCellType
            .Columns(FPS_COL_LGNREQ_CERTIFICATION_BUTTON).Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Les quatre petites grilles d'en-tête donnent les titres des niveaux imbriqués de FPS_POLIST
    ''' (PN, commande, ligne de commande, réservation).
    ''' </summary>
    Private Sub MiseEnFormeHeaderSpread()
        EnteteNiveau(FPS_HEADERPN_Sheet1, New String() {"Header_PN", "Header_Cond"})
        EnteteNiveau(FPS_HEADERPO_Sheet1, New String() {"Header_PONumber", "Header_Qty", "Header_UOM", "Header_Site", "Header_Vendor", "Header_Date"})
        EnteteNiveau(FPS_HEADERLGNPO_Sheet1, New String() {"Header_Number", "Header_Qty", "Header_Qty", "Header_Certification", "Header_LeadTime", "Header_Customer", "Header_Priority"})
        EnteteNiveau(FPS_HEADERLGNRESE_Sheet1, New String() {"Header_Number", "Header_BookedQty", "Header_Customer", "Header_Priority"})
    End Sub

    Private Sub EnteteNiveau(ByVal sheet As SheetView, ByVal cles() As String)
        sheet.RowCount = 0
        sheet.ColumnCount = cles.Length
        For i As Integer = 0 To cles.Length - 1
            sheet.Columns(i).Label = GetLocalStr(cles(i))
        Next
    End Sub

    ''' <summary>
    ''' Premier niveau de FPS_POLIST : un PN et sa condition par ligne (table "PN").
    ''' </summary>
    Private Sub MiseEnFormeSpreadPN()
        With FPS_POLIST_Sheet1
            .AutoGenerateColumns = False
            .DataMember = "PN"
            .ColumnCount = 5
            .Columns(FPS_COL_POLIST_PN_IDREF).DataField = "IDREF"
            .Columns(FPS_COL_POLIST_PN_IDCOND).DataField = "IDCOND"
            .Columns(FPS_COL_POLIST_PN_PN).DataField = "PN"
            .Columns(FPS_COL_POLIST_PN_COND).DataField = "COND"
            .Columns(FPS_COL_POLIST_PN_IDREF).Visible = False
            .Columns(FPS_COL_POLIST_PN_IDCOND).Visible = False
            .Columns(FPS_COL_POLIST_PN_PN).Label = GetLocalStr("Header_PN")
            .Columns(FPS_COL_POLIST_PN_COND).Label = GetLocalStr("Header_Cond")
            .OperationMode = OperationMode.ReadOnly
        End With
    End Sub

    ''' <summary>
    ''' Les vues enfants prennent les colonnes dans l'ordre des constantes FPS_COL_POLIST_PO_*,
    ''' FPS_COL_POLIST_LGNPO_* et FPS_COL_POLIST_LGNRESE_* que lisent les traitements.
    ''' </summary>
    Private Sub MiseEnFormeVueEnfant(ByVal sv As SheetView)
        Dim champs() As String
        Dim visibles() As Integer
        Select Case sv.ParentRelationName
            Case "PNPO"
                champs = New String() {"IDCMDFOUR", "DROPSHIPMENT", "IDCLIENT", "IDSITE", "IDUOM", "IDFOUR", "NUMDOC", "QTETOT", "UOMA", "SITE", "FOUR", "DATECLOT", "IDSTATUT"}
                visibles = New Integer() {FPS_COL_POLIST_PO_NUMDOC, FPS_COL_POLIST_PO_QTE, FPS_COL_POLIST_PO_UOM, FPS_COL_POLIST_PO_SITE, FPS_COL_POLIST_PO_FOUR, FPS_COL_POLIST_PO_DATECLOT}
            Case "POLgnPO"
                champs = New String() {"IDCMDFOUR", "IDLGNCMDFOUR", "IDLGNCMDCLIENT", "IDLGNORIGINE", Nothing, "QTE", "QTETORECEIVE", Nothing, Nothing, "IDDEPOTRECE", "IDUOMSTOCK", "JOURESTANT", "DEST", "PRIORITE"}
                visibles = New Integer() {FPS_COL_POLIST_LGNPO_NOLGNREQ, FPS_COL_POLIST_LGNPO_QTE, FPS_COL_POLIST_LGNPO_QTETORECEIVE, FPS_COL_POLIST_LGNPO_CERTIFICATION, FPS_COL_POLIST_LGNPO_JOURESTANT, FPS_COL_POLIST_LGNPO_DEST, FPS_COL_POLIST_LGNPO_PRIORITE}
            Case "ReapproRese"
                champs = New String() {"IDLGNCMDFOUR", "IDLGNCMDCLIENT", "IDLGNORIGINE", Nothing, "QTE", "DEST", "PRIORITE"}
                visibles = New Integer() {FPS_COL_POLIST_LGNRESE_NOLGNREQ, FPS_COL_POLIST_LGNRESE_QTERESE, FPS_COL_POLIST_LGNRESE_DEST, FPS_COL_POLIST_LGNRESE_PRIORITE}
            Case Else
                Exit Sub
        End Select
        sv.AutoGenerateColumns = False
        sv.ColumnCount = champs.Length
        For i As Integer = 0 To champs.Length - 1
            sv.Columns(i).DataField = champs(i)
            sv.Columns(i).Visible = (Array.IndexOf(visibles, i) >= 0)
        Next
        If sv.ParentRelationName = "PNPO" Then CompletePO(sv)
    End Sub

#End Region

#Region "Chargement"

    ''' <summary>
    ''' Charge la consolidation de la réquisition IDReq : demandes ouvertes (LGNREQ) et commandes
    ''' fournisseur ouvertes des mêmes PN (PN / PO / LGNPO / LGNRESE), puis les sites et magasins.
    ''' </summary>
    Private Sub AfficheInfos()
        Dim ds As DataSet
        DebutAttente()
        Try
            ds = webRequisition.getPOAConsolider(IDReq)
        Catch ex As Exception
            FinAttente(False)
            Dim erreur As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionRef"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_POConsolidation"), FRM_Erreur.MessageErreurIcone.Error)
            erreur.ShowDialog()
            erreur.Dispose()
            Exit Sub
        End Try
        ' Sans ligne sélectionnée le serveur rend un dataset sans table.
        If Not ds.Tables.Contains("LGNREQ") Then
            FinAttente(False)
            Exit Sub
        End If
        ' Sans commande ouverte, une table PN vide garde BTN_OK sur un dataset complet.
        If Not ds.Tables.Contains("PN") Then ds.Tables.Add("PN")

        FPS_LGNREQ_Sheet1.DataSource = ds
        For i As Integer = 0 To FPS_LGNREQ_Sheet1.RowCount - 1
            ' Toutes les lignes chargées sont sélectionnées dans la réquisition ; le reste à
            ' consolider part de la quantité commandée moins la quantité déjà en commande.
            FPS_LGNREQ_Sheet1.Cells(i, FPS_COL_LGNREQ_SELECTION).Value = True
            FPS_LGNREQ_Sheet1.Cells(i, FPS_COL_LGNREQ_QTEREST).Value = CDec(Val(FPS_LGNREQ_Sheet1.Cells(i, FPS_COL_LGNREQ_QTECMD).Value)) - CDec(Val(FPS_LGNREQ_Sheet1.Cells(i, FPS_COL_LGNREQ_QTECONSOL).Value))
            If CBool(Val(FPS_LGNREQ_Sheet1.Cells(i, FPS_COL_LGNREQ_DROPSHIPMENT).Value)) Then FlagReqDropShip = True
            UpdateReqLineColorAndDependances(i)
        Next
        ds.Tables("LGNREQ").AcceptChanges()

        FPS_POLIST.DataSource = ds

        txtSiteReq.Text = m_SiteReq
        txtSiteReq.ReadOnly = True
        LoadComboStoreFromsite(m_IDSiteReq, cmbStoreSite1)
        Try
            Dim sites As DataSet = webRequisition.getListeSites(User.IDUser, IDReq, False)
            cmbSite.DisplayMember = "NOM"
            cmbSite.ValueMember = "IDTIERS"
            cmbSite.DataSource = sites.Tables(0)
        Catch ex As Exception
            Dim erreur As New FRM_Erreur(ressource.GetString("Error_GettingSitesList"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_SitesList"), FRM_Erreur.MessageErreurIcone.Error)
            erreur.ShowDialog()
            erreur.Dispose()
        End Try
        ' Même ordre que Constantes.Divers.DropshipType : magasin du site 1, du site 2, client.
        cmbDS.Items.Clear()
        cmbDS.Items.AddRange(New Object() {lblStoreSite1.Text, lblStoreSite2.Text, GetLocalStr("Header_Customer")})
        cmbDS.SelectedIndex = 0
        chkInteroutletOrder_CheckedChanged(Me, EventArgs.Empty)
        FinAttente(False)
    End Sub

#End Region

#Region "Lignes de demande"

    ''' <summary>
    ''' Ligne de la grille des demandes dont l'IDLGNCMDCLIENT est celui de la ligne de commande
    ''' (colonne IDLGNREQ) ou de la réservation (IsRese) ; -1 si aucune.
    ''' </summary>
    Private Function GetIndexLgnReq(ByVal sheet As SheetView, ByVal ligne As Integer, ByVal IsRese As Boolean) As Integer
        Dim idLgnReq As Object
        If IsRese Then
            idLgnReq = sheet.Cells(ligne, FPS_COL_POLIST_LGNRESE_IDLGNREQ).Value
        Else
            idLgnReq = sheet.Cells(ligne, FPS_COL_POLIST_LGNPO_IDLGNREQ).Value
        End If
        If idLgnReq Is Nothing OrElse IsDBNull(idLgnReq) Then Return -1
        For i As Integer = 0 To FPS_LGNREQ_Sheet1.RowCount - 1
            If FPS_LGNREQ_Sheet1.Cells(i, FPS_COL_LGNREQ_IDLGNREQ).Value = idLgnReq Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Couleur de la ligne de demande selon son reste à consolider : tout consolidé (vert),
    ''' en partie (jaune), rien (couleur de la grille). Le bouton OK suit : il faut au moins une
    ''' ligne consolidée.
    ''' </summary>
    Private Sub UpdateReqLineColorAndDependances(ByVal lgnReq As Integer)
        Dim reste As Decimal = CDec(Val(FPS_LGNREQ_Sheet1.Cells(lgnReq, FPS_COL_LGNREQ_QTEREST).Value))
        Dim consolide As Decimal = CDec(Val(FPS_LGNREQ_Sheet1.Cells(lgnReq, FPS_COL_LGNREQ_QTECONSOL).Value))
        If reste <= 0 Then
            FPS_LGNREQ_Sheet1.Rows(lgnReq).BackColor = Color.LightGreen
        ElseIf consolide > 0 Then
            FPS_LGNREQ_Sheet1.Rows(lgnReq).BackColor = Color.LightYellow
        Else
            FPS_LGNREQ_Sheet1.Rows(lgnReq).BackColor = Color.Empty
        End If
    End Sub

    ''' <summary>
    ''' Facteurs d'unité pour passer une quantité de la demande (unité IDUOMV) à l'unité de la
    ''' commande (idUOMPO) : qtePO = qteReq / vRea * uomPN, l'inverse de FPS_POLIST_Change.
    ''' </summary>
    Private Function QteReqEnUnitePO(ByVal lgnReq As Integer, ByVal idUOMPO As Object, ByVal qteReq As Decimal) As Decimal
        Dim GetValue As New DataView(DirectCast(FPS_POLIST.DataSource, DataSet).Tables("UOMPN"), "", "IDREF, IDUOM", DataViewRowState.CurrentRows)
        Dim vRea As Decimal
        Dim uomPN As Decimal
        Dim cRea = GetValue.FindRows(New Object() {FPS_LGNREQ_Sheet1.Cells(lgnReq, FPS_COL_LGNREQ_IDREF).Value, FPS_LGNREQ_Sheet1.Cells(lgnReq, FPS_COL_LGNREQ_IDUOMV).Value})
        If cRea.Length Then vRea = cRea(0).Row("VALEUR")
        Dim daPN = GetValue.FindRows(New Object() {FPS_LGNREQ_Sheet1.Cells(lgnReq, FPS_COL_LGNREQ_IDREF).Value, idUOMPO})
        If daPN.Length Then uomPN = daPN(0).Row("VALEUR")
        If vRea = 0 Then Return 0
        Return qteReq / vRea * uomPN
    End Function

    Private Function LigneDuMenu(ByVal sender As Object) As Integer
        Return CInt(MenuExtender1.GetTag(CType(sender, MenuItem))) - 1
    End Function

#End Region

#Region "Menu contextuel"

    ''' <summary>
    ''' Ajoute le reste de la ligne de demande à la commande active : une ligne de commande pour la
    ''' réquisition (DEST = sa référence).
    ''' </summary>
    Private Sub CTXMNU_CONSOLIDATE_ADD_FORLGNREQ_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim lgnReq As Integer = LigneDuMenu(sender)
        Dim svPO As SheetView = FPS_POLIST.GetRootWorkbook.GetActiveWorkbook.GetSheetView()
        If svPO Is Nothing OrElse svPO.ParentRelationName <> "PNPO" OrElse svPO.ActiveRowIndex < 0 Then Exit Sub
        Dim rowPO As DataRow = svPO.GetDataView(False)(svPO.ActiveRowIndex).Row
        Dim reste As Decimal = CDec(Val(FPS_LGNREQ_Sheet1.Cells(lgnReq, FPS_COL_LGNREQ_QTEREST).Value))
        If reste <= 0 Then Exit Sub

        Dim svLgn As SheetView = svPO.GetChildView(svPO.ActiveRowIndex, 0)
        Dim nouvelle As DataRow = NouvelleLignePO(rowPO, lgnReq)
        nouvelle("QTE") = QteReqEnUnitePO(lgnReq, rowPO("IDUOM"), reste)
        nouvelle("DEST") = RefReq
        nouvelle("PRIORITE") = GetPrioriteMax(svLgn) + 1
        DirectCast(FPS_POLIST.DataSource, DataSet).Tables("LGNPO").Rows.Add(nouvelle)

        MiseAJourQteRest(lgnReq, reste)
        MiseAJourQteTotale(svLgn)
        svPO.SetRowExpandable(svPO.ActiveRowIndex, True)
    End Sub

    ''' <summary>
    ''' Crée dans la commande active une ligne de réapprovisionnement (sans destination) et y
    ''' réserve le reste de la ligne de demande.
    ''' </summary>
    Private Sub CTXMNU_CONSOLIDATE_RESTOCK_FORLGNREQ_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim lgnReq As Integer = LigneDuMenu(sender)
        Dim svPO As SheetView = FPS_POLIST.GetRootWorkbook.GetActiveWorkbook.GetSheetView()
        If svPO Is Nothing OrElse svPO.ParentRelationName <> "PNPO" OrElse svPO.ActiveRowIndex < 0 Then Exit Sub
        Dim rowPO As DataRow = svPO.GetDataView(False)(svPO.ActiveRowIndex).Row
        Dim reste As Decimal = CDec(Val(FPS_LGNREQ_Sheet1.Cells(lgnReq, FPS_COL_LGNREQ_QTEREST).Value))
        If reste <= 0 Then Exit Sub

        Dim ds As DataSet = DirectCast(FPS_POLIST.DataSource, DataSet)
        Dim svLgn As SheetView = svPO.GetChildView(svPO.ActiveRowIndex, 0)
        Dim reappro As DataRow = NouvelleLignePO(rowPO, lgnReq)
        reappro("IDLGNCMDCLIENT") = DBNull.Value
        reappro("QTE") = 0
        reappro("PRIORITE") = GetPrioriteMax(svLgn) + 1
        ds.Tables("LGNPO").Rows.Add(reappro)

        Dim rese As DataRow = ds.Tables("LGNRESE").NewRow()
        rese("IDLGNCMDFOUREAPPRO") = reappro("IDLGNCMDFOUR")
        rese("IDLGNCMDFOUR") = IDLgnPO
        IDLgnPO -= 1
        rese("IDLGNCMDCLIENT") = FPS_LGNREQ_Sheet1.Cells(lgnReq, FPS_COL_LGNREQ_IDLGNREQ).Value
        rese("QTE") = QteReqEnUnitePO(lgnReq, rowPO("IDUOM"), reste)
        rese("DEST") = RefReq
        rese("PRIORITE") = reappro("PRIORITE")
        ds.Tables("LGNRESE").Rows.Add(rese)

        MiseAJourQteRest(lgnReq, reste)
        MiseAJourQteTotale(svLgn)
        svPO.SetRowExpandable(svPO.ActiveRowIndex, True)
    End Sub

    ''' <summary>
    ''' Réserve sur la ligne de réapprovisionnement active le reste de la ligne de demande, dans la
    ''' limite de la quantité de la ligne ; MiseAJourQteReappro retire la réservation de la ligne.
    ''' </summary>
    Private Sub CTXMNU_CONSOLIDATE_BOOKQTY_FORLGNREQ_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim lgnReq As Integer = LigneDuMenu(sender)
        Dim svLgn As SheetView = FPS_POLIST.GetRootWorkbook.GetActiveWorkbook.GetSheetView()
        If svLgn Is Nothing OrElse svLgn.ParentRelationName <> "POLgnPO" OrElse svLgn.ActiveRowIndex < 0 Then Exit Sub
        Dim ligne As Integer = svLgn.ActiveRowIndex
        Dim rowLgn As DataRow = svLgn.GetDataView(False)(ligne).Row
        Dim idUOMPO As Object = svLgn.Parent.Cells(svLgn.ParentRowIndex, FPS_COL_POLIST_PO_IDUOM).Value
        Dim reste As Decimal = CDec(Val(FPS_LGNREQ_Sheet1.Cells(lgnReq, FPS_COL_LGNREQ_QTEREST).Value))
        Dim qtePO As Decimal = Math.Min(QteReqEnUnitePO(lgnReq, idUOMPO, reste), CDec(Val(svLgn.Cells(ligne, FPS_COL_POLIST_LGNPO_QTE).Value)))
        If qtePO <= 0 Then Exit Sub

        Dim ds As DataSet = DirectCast(FPS_POLIST.DataSource, DataSet)
        Dim rese As DataRow = ds.Tables("LGNRESE").NewRow()
        rese("IDLGNCMDFOUREAPPRO") = rowLgn("IDLGNCMDFOUR")
        rese("IDLGNCMDFOUR") = IDLgnPO
        IDLgnPO -= 1
        rese("IDLGNCMDCLIENT") = FPS_LGNREQ_Sheet1.Cells(lgnReq, FPS_COL_LGNREQ_IDLGNREQ).Value
        rese("QTE") = qtePO
        rese("DEST") = RefReq
        rese("PRIORITE") = GetPrioriteMax(svLgn) + 1
        ds.Tables("LGNRESE").Rows.Add(rese)

        Dim svRese As SheetView = svLgn.GetChildView(ligne, 0)
        MiseAJourQteReappro(svRese)
        ' Quantité réservée ramenée à l'unité de la demande.
        Dim parUnitePO As Decimal = QteReqEnUnitePO(lgnReq, idUOMPO, 1)
        If parUnitePO <> 0 Then MiseAJourQteRest(lgnReq, qtePO / parUnitePO)
        svLgn.SetRowExpandable(ligne, True)
    End Sub

    ''' <summary>
    ''' Nouvelle ligne LGNPO de la commande rowPO pour la ligne de demande lgnReq ; son
    ''' IDLGNCMDFOUR négatif (IDLgnPO) la marque comme non enregistrée.
    ''' </summary>
    Private Function NouvelleLignePO(ByVal rowPO As DataRow, ByVal lgnReq As Integer) As DataRow
        Dim nouvelle As DataRow = DirectCast(FPS_POLIST.DataSource, DataSet).Tables("LGNPO").NewRow()
        nouvelle("IDREF") = rowPO("IDREF")
        nouvelle("IDCOND") = rowPO("IDCOND")
        nouvelle("IDCMDFOUR") = rowPO("IDCMDFOUR")
        nouvelle("IDUOM") = rowPO("IDUOM")
        nouvelle("IDUOMSTOCK") = rowPO("IDUOM")
        nouvelle("IDLGNCMDFOUR") = IDLgnPO
        IDLgnPO -= 1
        nouvelle("IDLGNCMDCLIENT") = FPS_LGNREQ_Sheet1.Cells(lgnReq, FPS_COL_LGNREQ_IDLGNREQ).Value
        If cmbStoreSite1.SelectedValue IsNot Nothing Then nouvelle("IDDEPOTRECE") = cmbStoreSite1.SelectedValue
        Return nouvelle
    End Function

#End Region

End Class
