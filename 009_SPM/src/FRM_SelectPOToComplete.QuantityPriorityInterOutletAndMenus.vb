Option Strict Off
Option Explicit On

Imports SPM.Ressources
Imports SPM.WebServiceTools
Imports TalvoVia
Imports FarPoint.Win.Spread
Imports SPM.DBTools
Imports SPM.Objets


Partial Public Class FRM_SelectPOToComplete
    Inherits System.Windows.Forms.Form


    Private Enum TypeLigne
        ReqOrigine
        Reappro
        Reservation
    End Enum

    ''' <summary>
    ''' Donne l'index de la première ligne de reappro compatible Certif avec la ligne à fusionner d'une PO donnée dans un planning d'approvisionnement. Donne -1 si aucune reapro n'est compatible.
    ''' </summary>
    ''' <param name="IndexLgnSpreadReq">Index Ligne de la demande dans le Spread.</param>
    ''' <remarks>Les reapro pour lesquelles on verifie la compatibilité certif sont structurees avec "PO" et "POLgnPO "</remarks>
    Private Function GetLgnReapproCompat(ByVal IndexLgnSpreadReq As Integer) As Integer
        Dim IndexLgnSpreadRetour As Integer = -1
        Dim SheetViewPO As SheetView = FPS_POLIST.GetRootWorkbook.GetActiveWorkbook.GetSheetView
        ' Only the lines of the PO row active in the spread are searched, so the result is an
        ' index into that child view.
        Dim SheetViewPOLgn As SheetView = SheetViewPO.GetChildView(SheetViewPO.ActiveRowIndex, 0)
        Dim DataSet As DataSet = FPS_POLIST.DataSource
        Dim CertifReq() As DataRowView = GetCertifReq(IndexLgnSpreadReq, DataSet)
        ' The view is sorted on IDLGNCMDFOUR so that FindRows can look rows up by the PO line id
        ' in column 1.
        Dim CertifPOView As DataView = New DataView(DataSet.Tables("CERTIFPO"), "", "IDLGNCMDFOUR", DataViewRowState.CurrentRows)
        Dim i As Integer


        'Recherche de la 1ere reapro compatible certif avec la ligne à fusionner
        For i = 0 To SheetViewPOLgn.RowCount - 1
            'Ligne de reappro ?
            If IsLigneReappro(SheetViewPOLgn, i) Then
                'Récupère les certifs associées à la PO pour la ligne de reapro
                Dim CertifPO() As DataRowView = CertifPOView.FindRows(SheetViewPOLgn.Cells(i, 1).Value)

                'Compare les Certifs
                Select Case CompareCertif(CertifReq, CertifPO)
                    ' 0 and 1 both mean the reappro line covers every certification of the
                    ' requisition line. The first such row in the active PO's child view is
                    ' returned.
                    Case 0, 1
                        'Les certifications de la "Reappro" incluent les certifications de "ReqOrigine"
                        'La ligne de reappro est compatible, on s'arrete ici
                        IndexLgnSpreadRetour = i
                        Exit For
                End Select
            End If
        Next

        DataSet = Nothing
        'Si aucune ligne de reapro compatible Certifs => Retour=-1
        Return IndexLgnSpreadRetour
    End Function

    ''' <summary>
    ''' Donne 0 si les certif de la PO (en parametre) sont identiques a celles de la ligne Req (en parametre). Donne -1 si la PO ne possede pas de certif.
    ''' </summary>
    ''' <param name="CertifReq">La ligne de demande dans le planning d'approvisionnement</param>
    ''' <param name="CertifPO">La dataView des certifications de la PO</param>
    ''' <remarks></remarks>
    Private Function CompareCertif(ByRef CertifReq() As DataRowView, ByRef CertifPO() As DataRowView) As Integer
        Dim TrouveCertif As Boolean
        'Si La Req ne possede pas de certif
        If CertifReq.GetUpperBound(0) = -1 Then
            If CertifPO.GetUpperBound(0) = -1 Then
                Return 0
            Else
                Return 1
            End If
        Else
            If CertifPO.GetUpperBound(0) = -1 Then
                Return -1
            End If
        End If
        'pour chaque certif de la Req 
        For i As Integer = 0 To CertifReq.GetUpperBound(0)
            'On recherche si cette certif figure parmi les certif de la PO
            For j As Integer = 0 To CertifPO.GetUpperBound(0)
                If CertifPO(j)("IDCERTIFICATION") = CertifReq(i)("IDCERTIFICATION") Then
                    TrouveCertif = True
                    Exit For
                End If
            Next j
            'Si on ne trouve pas la certif, on arrete la boucle, on se reserve le droit sur une difference (-1)
            If TrouveCertif Then
                ' Reset for the next requisition certification, so one earlier match does not
                ' count for the rest.
                TrouveCertif = False
            Else
                Return -1
            End If
        Next i
        'Test si differences dans le nbr de certifs necessaires
        If CertifReq.GetUpperBound(0) = CertifPO.GetUpperBound(0) Then
            Return 0
        Else
            Return 1
        End If

    End Function

    ''' <summary>
    ''' Donne un tableau de DataRowView contenant les certifications associées à une ligne de demande dans un planning d'approvisionnement.
    ''' </summary>
    ''' <param name="IndexLgnSpreadReq">Index de la ligne de demande dans le spread "Demandes ouvertes"</param>
    ''' <param name="DataSet">DataSet du spread "POLIST"</param>
    ''' <remarks></remarks>
    Private Function GetCertifReq(ByVal IndexLgnSpreadReq As Integer, ByRef DataSet As DataSet) As DataRowView()
        ' Sorted on IDLGNCMDCLIENT so FindRows can use the requisition line id from column 4. When
        ' nothing matches the array is empty, with an upper bound of -1.
        Dim DataView As DataView = New DataView(DataSet.Tables("CERTIFREQ"), "", "IDLGNCMDCLIENT", DataViewRowState.CurrentRows)
        Return DataView.FindRows(FPS_LGNREQ_Sheet1.Cells(IndexLgnSpreadReq, 4).Value)
    End Function

    ''' <summary>
    ''' Donne le priorite MAX des lignes de reapro et de requisition pour une ligne de reappro reservee dans le spread des POs
    ''' </summary>
    ''' <param name="SheetView"></param>
    ''' <remarks>Sert à la gestion de la priorite a l'insertion de nouvelles lignes</remarks>
    Private Function GetPrioriteMax(ByRef SheetView As SheetView) As Integer
        'Récupère la priorite d'une Reappro reservee
        Dim PrioriteMax As Integer
        For i As Integer = 0 To SheetView.RowCount - 1
            'Ici on s'occupe des requisitions "filles" des reapro
            Dim SVReq As SheetView = SheetView.GetChildView(i, 0)
            For j As Integer = 0 To SVReq.RowCount - 1

                ' The maximum runs over all rows and their child rows together, starting at 0. An
                ' empty sheet, or only negative priorities, gives 0.
                If PrioriteMax < SVReq.Cells(j, 6).Value Then
                    PrioriteMax = SVReq.Cells(j, 6).Value
                End If
            Next j
            'Là, tu connais la priorite max des requisitions "Filles"; alors tu peux la comparer avec la priorite de Reappro Reservee (Celle qui se trouve a un niveau au dessus du niveau des req Filles) -> Colonne 13
            If PrioriteMax < SheetView.Cells(i, 13).Value Then
                PrioriteMax = SheetView.Cells(i, 13).Value
            End If
        Next
        Return PrioriteMax
    End Function

    ''' <summary>permute les lignes d'un même niveau. Selon l'endroit où se place visuellement la ligne à permuter, deux situations se produisent: 
    '''     1- Nous sommes à 1 niveau plus bas que nt, c'est n-1. Dans ce cas, on cherche la ligne à permuter de nt [nvPriorite] et on lui attribue nv la [AncPriorite]
    '''     2- Nous sommes à 1 niveau ou en dessous de nt, c'est n ou n+... Dans ce cas, on cherche la ligne à permuter de n+1 ou au delà [nvPriorite] et on lui attribue nv la [AncPriorite]
    ''' </summary>
    ''' <param name="ancPriorite">=[Integer] Priorité ancienne</param>
    ''' <param name="nvPriorite">=[Integer] Nouvelle priorité</param>
    ''' <param name="indexLgnSpread">=[Integer] index de la ligne à sélectionner (la ligne à déplacer)</param>
    ''' <param name="SheetView">Spread ou bien TabCellLot: "Requisition", "PO" ou "POLGN"</param>
    ''' <param name="IsLgnRese">=[Boolean] Dans le cas où l'on sélectionne une ligne fille reservée (true) ,auquel cas il faudra remonter jusqu'à la ligne mere (Parent), ou non (false)</param>
    ''' <remarks></remarks>
    Private Sub PermutePriorite(ByVal ancPriorite As Integer, ByVal nvPriorite As Integer, ByVal indexLgnSpread As Integer, ByRef SheetView As SheetView, ByVal IsLgnRese As Boolean)
        ChargementEnCours = True
        Try

        Dim SheetView_parent As SheetView
        ' A reserved line sits one level below the rows it competes with. Level-n rows are then
        ' searched in the parent sheet, where priority is in column 13. Child rows keep theirs in
        ' column 6.
        If IsLgnRese Then
            'La ligne spread doit toujours etre par rapport au niveau 1 de reappros (ParentSheetView)
            '(requisition mère ou lignereserve parent)
            SheetView_parent = SheetView.Parent
        Else
            SheetView_parent = SheetView
        End If
        'Permutation lignes dans un meme niveau (celui de la ligne spreadselectionnee)
        For i As Integer = 0 To SheetView_parent.RowCount - 1
            If IsLgnRese Then
                'On recherche la ligne à permuter à niveau n
                If SheetView_parent.Cells(i, 13).Value = nvPriorite Then
                    ' Value and Tag both receive the old priority, so the two lines swap places.
                    ' Only the first line found holding the new priority is changed.
                    SheetView_parent.Cells(i, 13).Value = ancPriorite
                    'On change aussi le tag de Reappro reservee
                    SheetView_parent.Cells(i, 13).Tag = ancPriorite
                    Exit Sub
                End If
                'On recherche la ligne à permuter à niveau n+1 ou au-dela 
                For j As Integer = 0 To SheetView.RowCount - 1
                    'Ne pas prendre en compte la ligne que l'on veut changer, car elle se trouve au niveau n+1 aussi (strucutre arborescente)
                    'On recherche la ligne dont la nv priorite est en cours de changement
                    If (j <> indexLgnSpread) AndAlso (SheetView.Cells(j, 6).Value = nvPriorite) Then
                        SheetView.Cells(j, 6).Value = ancPriorite
                        SheetView.Cells(j, 6).Tag = ancPriorite
                        Exit Sub
                    End If
                Next

            Else
                'On recherche la ligne de niveau n
                If (i <> indexLgnSpread) AndAlso (SheetView_parent.Cells(i, 13).Value = nvPriorite) Then

                    SheetView_parent.Cells(i, 13).Value = ancPriorite
                    'On change aussi le tag de Reappro reservee
                    SheetView_parent.Cells(i, 13).Tag = ancPriorite
                    Exit Sub
                End If

                ' In this branch the moved row is at level n, so child rows need no exclusion.
                Dim sheetview1 As SheetView = SheetView.GetChildView(i, 0)
                For j As Integer = 0 To sheetview1.RowCount - 1
                    'Ne pas prendre en compte la ligne que l'on veut changer, car elle se trouve au niveau n+1 aussi (strucutre arborescente)
                    ' sur les lignes "FILLES" de deuxieme niveau,on recherche la ligne dont la nv priorite est en cours de changement
                    If sheetview1.Cells(j, 6).Value = nvPriorite Then
                        sheetview1.Cells(j, 6).Value = ancPriorite
                        sheetview1.Cells(j, 6).Tag = ancPriorite
                        Exit Sub
                    End If
                Next
            End If
        Next

        Finally
            ChargementEnCours = False
        End Try

    End Sub

    ''' <summary>
    ''' Donne un booléen pour dire si une ligne de demande origine dans un planning d'approvisionnement est dejà ajoutée à une ligne de PO. Donne False si la ligne de demande n'est pas encore dans la PO.
    ''' </summary>
    ''' <param name="indexLgnReq">Index de la ligne de demande à tester dans le spread "Demandes Ouvertes".</param>
    ''' <remarks></remarks>
    Private Function LigneExiste(ByVal indexLgnReq As Integer) As Boolean
        ' This local hides the IDReq field. It holds the requisition line id from column 4, not
        ' the requisition id.
        Dim IDReq As Object = FPS_LGNREQ_Sheet1.Cells(indexLgnReq, 4).Value
        Dim SheetViewPO As SheetView = FPS_POLIST.GetRootWorkbook.GetActiveWorkbook.GetSheetView()
        Dim SheetViewPOLgn As SheetView = SheetViewPO.GetChildView(SheetViewPO.ActiveRowIndex, 0)

        'La nouvelle ligne de req est contenue aussi par le vecteur de ligne (qui comprend les lignes de reserve)
        Select Case SheetViewPO.GetChildRelation(0)
            Case "POLgnPO"
                For i As Integer = 0 To SheetViewPOLgn.RowCount - 1
                    If Not IsLigneReappro(SheetViewPOLgn, i) AndAlso SheetViewPOLgn.Cells(i, 2).Value = IDReq Then
                        Return True
                    End If
                Next
            Case "ReapproRese"
                For i As Integer = 0 To SheetViewPOLgn.RowCount - 1
                    If SheetViewPOLgn.Cells(i, 1).Value = IDReq Then
                        Return True
                    End If
                Next

        End Select


    End Function

    ''' <summary>
    ''' Met à jour la Qte Reapprovisionnée d'une ligne de demande au vue de l'ajout d'une ligne de reappro ds la comde fournisseur. (Fusion de la ligne de DEmande dans la ligne de PO)
    ''' </summary>
    ''' <param name="SheetView"></param>
    ''' <remarks>Pour chaque ligne de PO en cours (parent) on met à jour la Qté reappro de la ligne de demande concernée</remarks>
    Private Sub MiseAJourQteReappro(ByRef SheetView As SheetView)
        'Mise à jour de la qtè Reappro d'une O origine SansReSERVE parent d'une PO en cours
        Dim qtePOReappro As Decimal
        Dim qteTotaleReappro As Decimal

        '1°) Signifie qu'on a aps encore sauvegardé,alors il suffirait de la somme de celles ds la GridView
        If SheetView.Parent.Cells(SheetView.ParentRowIndex, 5).Tag = Nothing Then
            For i As Integer = 0 To SheetView.RowCount - 1
                Try
                    ' = La somme des qte en cours de reappro de la ligne de BC
                    qteTotaleReappro += SheetView.GetDataView(False)(i).Row.Item("QTE", System.Data.DataRowVersion.Original)
                Catch ex As System.Data.VersionNotFoundException
                End Try
            Next

            'On change le Tag de la ligne spread Reapprovisionnee Ex=100
            SheetView.Parent.Cells(SheetView.ParentRowIndex, 5).Tag = SheetView.Parent.Cells(SheetView.ParentRowIndex, 5).Value + qteTotaleReappro

        End If


        'QteCMDFO avant récupération Original (la table en Base) * Attention aux grosses discordances avec les qte en Gridview
        For i As Integer = 0 To SheetView.RowCount - 1
            Try
                'On relève la qte en GridView
                qtePOReappro += SheetView.Cells(i, 4).Value
            Catch ex As System.Data.VersionNotFoundException
            End Try

        Next

        ' The remaining quantity is the base in the Tag minus every quantity now in the grid.
        ' Example: Tag 100 and grid lines of 30 and 40 give 30. A result below zero leaves the
        ' cell unchanged and only shows the message.
        qteTotaleReappro = SheetView.Parent.Cells(SheetView.ParentRowIndex, 5).Tag - qtePOReappro
        If qteTotaleReappro >= 0 Then
            SheetView.Parent.Cells(SheetView.ParentRowIndex, 5).Value = qteTotaleReappro
        Else
            MessageBox.Show(ressource.GetString("Error_UnavailableQty"), ressource.GetString("Title_POConsolidation"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If


    End Sub

    ''' <summary>
    ''' Met à jour la QTE totale demandée dans le spread des POs. La qte totale est la somme des qtes des reapros non reservees ajoutee aux qtés des lignes de demandes reservees non fusionnee à une ligne de Po.
    ''' </summary>
    ''' <param name="SheetView">La sheetview qui determine si on fait une mise à jour lors de l'insertion d'une ligne de Reappro origine ou reservee.</param>
    ''' <remarks></remarks>
    Private Sub MiseAJourQteTotale(ByRef SheetView As SheetView)
        Dim Qte As Decimal

        ' Reappro rows add their own quantity plus their reserved children's column 4. Other rows
        ' add only column 5. Example: reappro 10 with children 3 and 2, plus a line of 5, gives 20
        ' in the parent's column 7.
        For j As Integer = 0 To SheetView.RowCount - 1
            If IsLigneReappro(SheetView, j) Then
                Qte += SheetView.Cells(j, 5).Value
                For k As Integer = 0 To SheetView.GetChildView(j, 0).RowCount - 1
                    Qte += SheetView.GetChildView(j, 0).Cells(k, 4).Value
                Next
            Else
                Qte += SheetView.Cells(j, 5).Value
            End If
        Next
        SheetView.Parent.Cells(SheetView.ParentRowIndex, 7).Value = Qte

    End Sub

    ''' <summary>
    ''' Insertion de la Qte de reappro renseignée dans la demande
    ''' </summary>
    ''' <param name="indexLgnReq">Index de la ligne de demande qui est associée à la ligne de PO</param>
    ''' <param name="qteConsol">Quantité de reappro momentanée, à remplacer par la boucle</param>
    ''' <remarks></remarks>
    Private Sub MiseAJourQteRest(ByVal indexLgnReq As Integer, ByVal qteConsol As Decimal)
        With FPS_LGNREQ_Sheet1.Cells(indexLgnReq, 6)
            .Value = .Value + qteConsol
        End With
        ' Column 12 is column 11 minus the consolidated quantity in column 6. Example: 50 ordered,
        ' 20 already consolidated, adding 10 gives 30 and 20 remaining.
        FPS_LGNREQ_Sheet1.Cells(indexLgnReq, 12).Value = FPS_LGNREQ_Sheet1.Cells(indexLgnReq, 11).Value - FPS_LGNREQ_Sheet1.Cells(indexLgnReq, 6).Value
        UpdateReqLineColorAndDependances(indexLgnReq)
        ' AcceptChanges makes these values the row's original version and marks it unchanged. The
        ' update is then not reported as a pending change of the row.
        FPS_LGNREQ_Sheet1.GetDataView(False)(indexLgnReq).Row.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Complète les colonnes du spread des POs : type de cellule de la quantité, lignes dépliables et marque des drop-shipments
    ''' </summary>
    ''' <param name="SheetView"></param>
    ''' <remarks></remarks>
    Private Sub CompletePO(ByRef SheetView As SheetView)
        Dim UOMPNView As DataView = New DataView(CType(SheetView.DataSource, DataSet).Tables("UOMPN"), "", "IDREF, IDUOM", DataViewRowState.CurrentRows)

        'Complète le spread avec les colonnes pas renseignees au changement du journal
        For j As Integer = 0 To SheetView.RowCount - 1
            SheetView.Cells(j, 7).CellType = GetQteCellType(SheetView, UOMPNView, j)
            'Indiquer si la ligne peut etre dépliee
            If SheetView.GetChildView(j, 0).RowCount = 0 Then
                SheetView.SetRowExpandable(j, False)
            End If
            'Pour déterminer si l'article est dropshippe.
            If SheetView.Cells(j, 1).Value = True Then
                'On marque l'entête de ligne pour connaitre les drop-shipments
                Dim GeneralCell As New FarPoint.Win.Spread.CellType.GeneralCellType
                GeneralCell.BackgroundImage = New FarPoint.Win.Picture(CType(images.GetObject("DropShipment"), Image))
                GeneralCell.BackgroundImage.AlignHorz = FarPoint.Win.HorizontalAlignment.Left
                SheetView.RowHeader.Cells(j, 0).CellType = GeneralCell
            End If
        Next
    End Sub

    Private Function GetQteCellType(ByRef SheetView As SheetView, ByRef UOMPNView As DataView, Optional ByVal indexLigne As Integer = -1) As CellType.NumberCellType
        Dim NumberCellType As New CellType.NumberCellType()
        Dim UOMPNInfos() As DataRowView

        ' The unit of measure key depends on nesting depth. It comes from the row itself (column 4
        ' or 2), its parent row, or its grandparent row, and the part from the PN row above (or the
        ' row itself, column 0). indexLigne is needed only for the first and last cases.
        Select Case SheetView.ParentRelationName
            Case "PNPO"
                UOMPNInfos = UOMPNView.FindRows(New Object() {SheetView.Parent.Cells(SheetView.ParentRowIndex, 0).Value, SheetView.Cells(indexLigne, 4).Value})
            Case "POLgnPO"
                UOMPNInfos = UOMPNView.FindRows(New Object() {SheetView.Parent.Parent.Cells(SheetView.Parent.ParentRowIndex, 0).Value, SheetView.Parent.Cells(SheetView.ParentRowIndex, 4).Value})
            Case "ReapproRese"
                UOMPNInfos = UOMPNView.FindRows(New Object() {SheetView.Parent.Parent.Parent.Cells(SheetView.Parent.Parent.ParentRowIndex, 0).Value, SheetView.Parent.Parent.Cells(SheetView.Parent.ParentRowIndex, 4).Value})
            Case Else
                UOMPNInfos = UOMPNView.FindRows(New Object() {SheetView.Cells(indexLigne, 0).Value, SheetView.Cells(indexLigne, 2).Value})
        End Select
        ' With no matching unit, the cell keeps the default NumberCellType settings. A divisible
        ' unit allows 2 decimals, otherwise quantities are whole numbers.
        If UOMPNInfos.Length Then
            If CType(UOMPNInfos(0).Row("DIVISIBLE"), Boolean) Then
                NumberCellType.DecimalPlaces = 2
            Else
                NumberCellType.DecimalPlaces = 0
            End If
        End If
        Return NumberCellType
    End Function

    ''' <summary>retourne true si la ligne sélectionnée est une ligne de reappro [false si c'est une ligne de reserve ou de requisition]</summary>
    ''' <param name="SheetView">Feuille du Spread ou du Tablot CellLot</param>
    ''' <param name="indexLigne">Index de ligne sélectionnée</param>
    ''' <remarks></remarks>
    Private Function IsLigneReappro(ByRef SheetView As SheetView, ByVal indexLigne As Integer) As Boolean
        ' A row counts as reappro when column 12 is empty. Under late binding, 0 and an empty
        ' string also compare equal to Nothing.
        Return SheetView.Cells(indexLigne, 12).Value = Nothing
    End Function

    Public WriteOnly Property SetIDSite() As Integer
        Set(ByVal Value As Integer)
            m_IDSiteReq = Value
        End Set
    End Property

    Public WriteOnly Property SetIDReq() As Integer
        Set(ByVal Value As Integer)
            IDReq = Value
        End Set
    End Property

    Public WriteOnly Property SetRefReq() As String
        Set(ByVal Value As String)
            RefReq = Value
            ' The customer is fetched with IDReq, so SetIDReq must be set before SetRefReq.
            IDCustomer = webRequisition.getInfosDiversRequisition(IDReq).IDClient
        End Set
    End Property

    Public ReadOnly Property GetRetour() As TalvoVia.CRequisition.SRetourToPO()
        Get
            Return retour
        End Get

    End Property

    Private Sub chkInteroutletOrder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInteroutletOrder.CheckedChanged
        If chkInteroutletOrder.Checked = True Then
            pnlInterOutlet.Enabled = True
            ' The drop-ship choice is offered only for a drop-shipped requisition. The first store
            ' combo is locked while the inter-outlet panel drives the choice.
            If FlagReqDropShip = True Then
                cmbDS.Enabled = True
            Else
                cmbDS.Enabled = False
            End If
            cmbStoreSite1.Enabled = False
        Else
            pnlInterOutlet.Enabled = False
            cmbStoreSite1.Enabled = True
        End If
    End Sub

    Private Sub LoadComboStoreFromsite(ByVal idSite As Integer, ByRef cmbStore As ComboBox)
        Dim dsData As DataSet = Nothing
        Try
            dsData = webSite.getListeDepots(idSite, User.IDUser)
            ' Members are set before DataSource so the binding uses NOM and IDTIERS at once.
            cmbStore.DisplayMember = "NOM"
            cmbStore.ValueMember = "IDTIERS"
            cmbStore.DataSource = dsData.Tables(0)
        Catch ex As Exception
            Dim FRMError As New FRM_Erreur(ressource.GetString("Error_GettingStoresList"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Site"), FRM_Erreur.MessageErreurIcone.Error)
            FRMError.ShowDialog()
            FRMError.Dispose()
        End Try

        ' If the web call failed, dsData stays Nothing and no store is preselected. When several
        ' rows have DEFAUT set, the last one wins.
        If dsData IsNot Nothing Then
            For i As Integer = 0 To dsData.Tables(0).Rows.Count - 1
                If CBool(dsData.Tables(0).Rows(i)("DEFAUT")) Then
                    cmbStore.SelectedValue = dsData.Tables(0).Rows(i)("IDTIERS")
                End If
            Next
        End If
    End Sub

    Private Sub cmbSite_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSite.SelectedIndexChanged
        ' Each site change reloads the store list of the second combo and selects that site's
        ' default store.
        LoadComboStoreFromsite(cmbSite.SelectedValue, cmbStoreSite2)
    End Sub

    Private Sub cmbStoreSite2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStoreSite2.TextChanged

    End Sub

    ''' <summary>
    ''' Prepares a child view when it is created: the quantity cells get the unit's cell type and
    ''' the quantity and priority cells keep their current value in Tag, which FPS_POLIST_Change
    ''' reads as the value before an edit. CellClick also calls this directly with a Nothing sender,
    ''' so only e is read. A view already prepared is left as it is.
    ''' </summary>
    Private Sub FPS_POLIST_ChildViewCreated(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChildViewCreatedEventArgs) Handles FPS_POLIST.ChildViewCreated
        Dim sv As SheetView = e.SheetView
        Dim colQte, colPriorite As Integer

        If sv Is Nothing OrElse FPS_POLIST_Sheet1.DataSource Is Nothing Then Exit Sub
        MiseEnFormeVueEnfant(sv)
        Select Case sv.ParentRelationName
            Case "POLgnPO"
                colQte = 5
                colPriorite = 13
            Case "ReapproRese"
                colQte = 4
                colPriorite = 6
            Case Else
                Exit Sub
        End Select

        Dim UOMPNView As New DataView(CType(FPS_POLIST_Sheet1.DataSource, DataSet).Tables("UOMPN"), "", "IDREF, IDUOM", DataViewRowState.CurrentRows)
        For j As Integer = 0 To sv.RowCount - 1
            If sv.Cells(j, colQte).Tag Is Nothing Then
                sv.Cells(j, colQte).CellType = GetQteCellType(sv, UOMPNView, j)
                sv.Cells(j, colQte).Tag = sv.Cells(j, colQte).Value
                sv.Cells(j, colPriorite).Tag = sv.Cells(j, colPriorite).Value
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens the purchase order of the active row; PO rows and their lines both carry IDCMDFOUR.
    ''' </summary>
    Private Sub CTXMNU_CONSOLIDATE_VIEWPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_CONSOLIDATE_VIEWPO.Click
        Dim sv As SheetView = FPS_POLIST.GetRootWorkbook.GetActiveWorkbook.GetSheetView()
        If sv Is Nothing OrElse sv.Parent Is Nothing OrElse sv.ActiveRowIndex < 0 Then Exit Sub
        Dim _Frm As New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, CInt(sv.GetDataView(False)(sv.ActiveRowIndex).Row("IDCMDFOUR")))
        _Frm.MdiParent = m_MDI
        _Frm.open()
    End Sub

    ''' <summary>
    ''' Takes the active PO line out of the consolidation: its quantity goes back to the open
    ''' requisition line it came from (matched as in CellClick, column 4 of the requisition line
    ''' against column 2 or 3 of the PO line), the row is deleted and the PO total is recomputed.
    ''' </summary>
    Private Sub CTXMNU_CONSOLIDATE_REMOVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_CONSOLIDATE_REMOVE.Click
        Dim sv As SheetView = FPS_POLIST.GetRootWorkbook.GetActiveWorkbook.GetSheetView()
        If sv Is Nothing OrElse sv.ParentRelationName <> "POLgnPO" OrElse sv.ActiveRowIndex < 0 Then Exit Sub
        Dim ligne As Integer = sv.ActiveRowIndex

        For intLigne As Integer = 0 To FPS_LGNREQ_Sheet1.RowCount - 1
            If FPS_LGNREQ_Sheet1.Cells(intLigne, 4).Value = sv.Cells(ligne, 2).Value _
                OrElse FPS_LGNREQ_Sheet1.Cells(intLigne, 4).Value = sv.Cells(ligne, 3).Value Then
                ' Same conversion as FPS_POLIST_Change: PO units to requisition units.
                Dim GetValue As New DataView(DirectCast(FPS_POLIST_Sheet1.DataSource, DataSet).Tables("UOMPN"), "", "IDREF, IDUOM", DataViewRowState.CurrentRows)
                Dim vRea As Decimal
                Dim uomPN As Decimal
                Dim cRea = GetValue.FindRows(New Object() {FPS_LGNREQ_Sheet1.Cells(intLigne, 0).Value, FPS_LGNREQ_Sheet1.Cells(intLigne, 2).Value})
                If cRea.Length Then vRea = cRea(0).Row("VALEUR")
                Dim daPN = GetValue.FindRows(New Object() {FPS_LGNREQ_Sheet1.Cells(intLigne, 0).Value, sv.Parent.Cells(sv.ParentRowIndex, 4).Value})
                If daPN.Length Then uomPN = daPN(0).Row("VALEUR")
                If uomPN <> 0 Then MiseAJourQteRest(intLigne, -(sv.Cells(ligne, 5).Value / uomPN * vRea))
                Exit For
            End If
        Next

        sv.GetDataView(False)(ligne).Row.Delete()
        MiseAJourQteTotale(sv)
        If CTXMNU_CONSOLIDATE_REMOVE.Visible Then CTXMNU_CONSOLIDATE_REMOVE.Enabled = False
    End Sub

    ''' <summary>
    ''' The context menus as the user's rights on this kind of document allow.
    ''' </summary>
    Private Sub InitMenus()
        AppliqueDroitsMenus(Me, eCategories.Category_PO)
    End Sub

End Class
